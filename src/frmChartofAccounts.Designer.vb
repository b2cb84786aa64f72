<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChartofAccounts
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChartofAccounts))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanelButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.TextBoxSearchAll = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonAddDetails = New System.Windows.Forms.Button()
        Me.ButtonAllAccounts = New System.Windows.Forms.Button()
        Me.ButtonDeleteDetails = New System.Windows.Forms.Button()
        Me.ButtonF1Help = New System.Windows.Forms.Button()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonChange3rdLevel = New System.Windows.Forms.Button()
        Me.ButtonList = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanelLevel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxFirstLevel = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BindingNavigatorGL4 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabelSearch = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripTextBoxSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorMoveFirstItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem2 = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridViewGL4 = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanelLevel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.BindingNavigatorGL3 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabelSubeTitle2 = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem1 = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonDeleteGL3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAddGL3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonMoveUpGL3 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorGL2 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabelTableName = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridViewGL2 = New System.Windows.Forms.DataGridView()
        Me.gl2_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl2_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nolevel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.idgl1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewGL3 = New System.Windows.Forms.DataGridView()
        Me.idgl3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl3_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl3_code_level = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl3_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nolevel1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TableLayoutPanel3rdLevelButton = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonDelete3rdLevel = New System.Windows.Forms.Button()
        Me.ButtonAdd3rdLevel = New System.Windows.Forms.Button()
        Me.ButtonMoveUp3rdLevel = New System.Windows.Forms.Button()
        Me.ButtonChangeSecondLevel = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonDelete2ndLevel = New System.Windows.Forms.Button()
        Me.ButtonAdd2ndLevel = New System.Windows.Forms.Button()
        Me.ButtonMoveUp2ndLevel = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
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
        Me.gl4_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl4_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.short_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl3_code1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl3_name1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debit = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.subsidiary = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.account = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.bank = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.not_deducted = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.interest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.service = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fines = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rebate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fines_rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fines_rate_after = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.closed1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.date_closed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.date_created = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.last_update = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idusers = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idproject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanelButtons.SuspendLayout()
        Me.TableLayoutPanelLevel1.SuspendLayout()
        CType(Me.BindingNavigatorGL4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorGL4.SuspendLayout()
        CType(Me.DataGridViewGL4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelLevel2.SuspendLayout()
        CType(Me.BindingNavigatorGL3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorGL3.SuspendLayout()
        CType(Me.BindingNavigatorGL2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorGL2.SuspendLayout()
        CType(Me.DataGridViewGL2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewGL3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3rdLevelButton.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelButtons, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelLevel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigatorGL4, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewGL4, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelLevel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(894, 611)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanelButtons
        '
        Me.TableLayoutPanelButtons.AutoSize = True
        Me.TableLayoutPanelButtons.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelButtons.ColumnCount = 8
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelButtons.Controls.Add(Me.btnClose, 6, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.TextBoxSearchAll, 2, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonAddDetails, 4, 0)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonAllAccounts, 3, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonDeleteDetails, 4, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonF1Help, 1, 0)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonRefresh, 5, 1)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonSave, 5, 0)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonChange3rdLevel, 3, 0)
        Me.TableLayoutPanelButtons.Controls.Add(Me.ButtonList, 6, 0)
        Me.TableLayoutPanelButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelButtons.Location = New System.Drawing.Point(1, 528)
        Me.TableLayoutPanelButtons.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelButtons.Name = "TableLayoutPanelButtons"
        Me.TableLayoutPanelButtons.RowCount = 2
        Me.TableLayoutPanelButtons.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelButtons.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelButtons.Size = New System.Drawing.Size(892, 82)
        Me.TableLayoutPanelButtons.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(769, 44)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 35)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'TextBoxSearchAll
        '
        Me.TextBoxSearchAll.Location = New System.Drawing.Point(227, 44)
        Me.TextBoxSearchAll.Name = "TextBoxSearchAll"
        Me.TextBoxSearchAll.Size = New System.Drawing.Size(198, 20)
        Me.TextBoxSearchAll.TabIndex = 2
        Me.TextBoxSearchAll.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Crimson
        Me.Label2.Location = New System.Drawing.Point(227, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(198, 41)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Search detailed accounts"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonAddDetails
        '
        Me.ButtonAddDetails.Location = New System.Drawing.Point(557, 3)
        Me.ButtonAddDetails.Name = "ButtonAddDetails"
        Me.ButtonAddDetails.Size = New System.Drawing.Size(100, 35)
        Me.ButtonAddDetails.TabIndex = 7
        Me.ButtonAddDetails.Text = "ADD DETAIL"
        Me.ButtonAddDetails.UseVisualStyleBackColor = True
        '
        'ButtonAllAccounts
        '
        Me.ButtonAllAccounts.Location = New System.Drawing.Point(431, 44)
        Me.ButtonAllAccounts.Name = "ButtonAllAccounts"
        Me.ButtonAllAccounts.Size = New System.Drawing.Size(120, 35)
        Me.ButtonAllAccounts.TabIndex = 4
        Me.ButtonAllAccounts.TabStop = False
        Me.ButtonAllAccounts.Text = "Search Accounts"
        Me.ButtonAllAccounts.UseVisualStyleBackColor = True
        '
        'ButtonDeleteDetails
        '
        Me.ButtonDeleteDetails.Location = New System.Drawing.Point(557, 44)
        Me.ButtonDeleteDetails.Name = "ButtonDeleteDetails"
        Me.ButtonDeleteDetails.Size = New System.Drawing.Size(100, 35)
        Me.ButtonDeleteDetails.TabIndex = 8
        Me.ButtonDeleteDetails.Text = "Delete Details"
        Me.ButtonDeleteDetails.UseVisualStyleBackColor = True
        '
        'ButtonF1Help
        '
        Me.ButtonF1Help.Location = New System.Drawing.Point(121, 3)
        Me.ButtonF1Help.Name = "ButtonF1Help"
        Me.ButtonF1Help.Size = New System.Drawing.Size(100, 35)
        Me.ButtonF1Help.TabIndex = 9
        Me.ButtonF1Help.TabStop = False
        Me.ButtonF1Help.Text = "F1 - Help"
        Me.ButtonF1Help.UseVisualStyleBackColor = True
        Me.ButtonF1Help.Visible = False
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Location = New System.Drawing.Point(663, 44)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(100, 35)
        Me.ButtonRefresh.TabIndex = 6
        Me.ButtonRefresh.TabStop = False
        Me.ButtonRefresh.Text = "Refresh"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(663, 3)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(100, 35)
        Me.ButtonSave.TabIndex = 1
        Me.ButtonSave.TabStop = False
        Me.ButtonSave.Text = "SAVE"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonChange3rdLevel
        '
        Me.ButtonChange3rdLevel.Location = New System.Drawing.Point(431, 3)
        Me.ButtonChange3rdLevel.Name = "ButtonChange3rdLevel"
        Me.ButtonChange3rdLevel.Size = New System.Drawing.Size(120, 35)
        Me.ButtonChange3rdLevel.TabIndex = 10
        Me.ButtonChange3rdLevel.TabStop = False
        Me.ButtonChange3rdLevel.Text = "Change 3rd Level"
        Me.ButtonChange3rdLevel.UseVisualStyleBackColor = True
        '
        'ButtonList
        '
        Me.ButtonList.Location = New System.Drawing.Point(769, 3)
        Me.ButtonList.Name = "ButtonList"
        Me.ButtonList.Size = New System.Drawing.Size(100, 35)
        Me.ButtonList.TabIndex = 5
        Me.ButtonList.TabStop = False
        Me.ButtonList.Text = "Print List F8"
        Me.ButtonList.UseVisualStyleBackColor = True
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.Black
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTitle.Location = New System.Drawing.Point(1, 1)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(892, 35)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Chart of Accounts"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanelLevel1
        '
        Me.TableLayoutPanelLevel1.AutoSize = True
        Me.TableLayoutPanelLevel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelLevel1.ColumnCount = 3
        Me.TableLayoutPanelLevel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelLevel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelLevel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLevel1.Controls.Add(Me.ComboBoxFirstLevel, 1, 0)
        Me.TableLayoutPanelLevel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanelLevel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelLevel1.Location = New System.Drawing.Point(1, 37)
        Me.TableLayoutPanelLevel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelLevel1.Name = "TableLayoutPanelLevel1"
        Me.TableLayoutPanelLevel1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.TableLayoutPanelLevel1.RowCount = 1
        Me.TableLayoutPanelLevel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLevel1.Size = New System.Drawing.Size(892, 37)
        Me.TableLayoutPanelLevel1.TabIndex = 13
        '
        'ComboBoxFirstLevel
        '
        Me.ComboBoxFirstLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFirstLevel.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxFirstLevel.FormattingEnabled = True
        Me.ComboBoxFirstLevel.Location = New System.Drawing.Point(71, 8)
        Me.ComboBoxFirstLevel.Name = "ComboBoxFirstLevel"
        Me.ComboBoxFirstLevel.Size = New System.Drawing.Size(170, 21)
        Me.ComboBoxFirstLevel.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 27)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "First Level"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BindingNavigatorGL4
        '
        Me.BindingNavigatorGL4.AddNewItem = Nothing
        Me.BindingNavigatorGL4.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorGL4.CountItem = Me.BindingNavigatorCountItem2
        Me.BindingNavigatorGL4.DeleteItem = Nothing
        Me.BindingNavigatorGL4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigatorGL4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigatorGL4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabelSearch, Me.ToolStripTextBoxSearch, Me.BindingNavigatorMoveFirstItem2, Me.BindingNavigatorMovePreviousItem2, Me.BindingNavigatorSeparator6, Me.BindingNavigatorPositionItem2, Me.BindingNavigatorCountItem2, Me.BindingNavigatorSeparator7, Me.BindingNavigatorMoveNextItem2, Me.BindingNavigatorMoveLastItem2, Me.BindingNavigatorSeparator8})
        Me.BindingNavigatorGL4.Location = New System.Drawing.Point(7, 502)
        Me.BindingNavigatorGL4.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.BindingNavigatorGL4.MoveFirstItem = Me.BindingNavigatorMoveFirstItem2
        Me.BindingNavigatorGL4.MoveLastItem = Me.BindingNavigatorMoveLastItem2
        Me.BindingNavigatorGL4.MoveNextItem = Me.BindingNavigatorMoveNextItem2
        Me.BindingNavigatorGL4.MovePreviousItem = Me.BindingNavigatorMovePreviousItem2
        Me.BindingNavigatorGL4.Name = "BindingNavigatorGL4"
        Me.BindingNavigatorGL4.PositionItem = Me.BindingNavigatorPositionItem2
        Me.BindingNavigatorGL4.Size = New System.Drawing.Size(880, 25)
        Me.BindingNavigatorGL4.TabIndex = 10
        Me.BindingNavigatorGL4.Text = "BindingNavigator3"
        '
        'BindingNavigatorCountItem2
        '
        Me.BindingNavigatorCountItem2.Name = "BindingNavigatorCountItem2"
        Me.BindingNavigatorCountItem2.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem2.Text = "of {0}"
        Me.BindingNavigatorCountItem2.ToolTipText = "Total number of items"
        '
        'ToolStripLabelSearch
        '
        Me.ToolStripLabelSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabelSearch.ForeColor = System.Drawing.Color.Crimson
        Me.ToolStripLabelSearch.Margin = New System.Windows.Forms.Padding(6, 1, 6, 2)
        Me.ToolStripLabelSearch.Name = "ToolStripLabelSearch"
        Me.ToolStripLabelSearch.Size = New System.Drawing.Size(121, 22)
        Me.ToolStripLabelSearch.Text = "Search Current Level"
        '
        'ToolStripTextBoxSearch
        '
        Me.ToolStripTextBoxSearch.Name = "ToolStripTextBoxSearch"
        Me.ToolStripTextBoxSearch.Size = New System.Drawing.Size(150, 25)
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
        Me.BindingNavigatorPositionItem2.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        'DataGridViewGL4
        '
        Me.DataGridViewGL4.AllowUserToAddRows = False
        Me.DataGridViewGL4.AllowUserToDeleteRows = False
        Me.DataGridViewGL4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewGL4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gl4_code, Me.gl4_name, Me.short_name, Me.gl3_code1, Me.gl3_name1, Me.debit, Me.subsidiary, Me.account, Me.bank, Me.not_deducted, Me.interest, Me.service, Me.fines, Me.rebate, Me.fines_rate, Me.fines_rate_after, Me.closed1, Me.date_closed, Me.date_created, Me.last_update, Me.idusers, Me.idgl4, Me.idproject, Me.idgl31})
        Me.DataGridViewGL4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewGL4.Location = New System.Drawing.Point(1, 336)
        Me.DataGridViewGL4.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewGL4.Name = "DataGridViewGL4"
        Me.DataGridViewGL4.Size = New System.Drawing.Size(892, 165)
        Me.DataGridViewGL4.TabIndex = 3
        '
        'TableLayoutPanelLevel2
        '
        Me.TableLayoutPanelLevel2.AutoSize = True
        Me.TableLayoutPanelLevel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelLevel2.ColumnCount = 2
        Me.TableLayoutPanelLevel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.TableLayoutPanelLevel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLevel2.Controls.Add(Me.BindingNavigatorGL3, 1, 1)
        Me.TableLayoutPanelLevel2.Controls.Add(Me.BindingNavigatorGL2, 0, 1)
        Me.TableLayoutPanelLevel2.Controls.Add(Me.DataGridViewGL2, 0, 0)
        Me.TableLayoutPanelLevel2.Controls.Add(Me.DataGridViewGL3, 1, 0)
        Me.TableLayoutPanelLevel2.Controls.Add(Me.TableLayoutPanel3rdLevelButton, 1, 2)
        Me.TableLayoutPanelLevel2.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanelLevel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelLevel2.Location = New System.Drawing.Point(1, 75)
        Me.TableLayoutPanelLevel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelLevel2.Name = "TableLayoutPanelLevel2"
        Me.TableLayoutPanelLevel2.RowCount = 3
        Me.TableLayoutPanelLevel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanelLevel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLevel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLevel2.Size = New System.Drawing.Size(892, 222)
        Me.TableLayoutPanelLevel2.TabIndex = 14
        '
        'BindingNavigatorGL3
        '
        Me.BindingNavigatorGL3.AddNewItem = Nothing
        Me.BindingNavigatorGL3.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorGL3.CountItem = Me.BindingNavigatorCountItem1
        Me.BindingNavigatorGL3.DeleteItem = Nothing
        Me.BindingNavigatorGL3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigatorGL3.GripMargin = New System.Windows.Forms.Padding(0)
        Me.BindingNavigatorGL3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigatorGL3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabelSubeTitle2, Me.BindingNavigatorSeparator3, Me.BindingNavigatorPositionItem1, Me.BindingNavigatorCountItem1, Me.BindingNavigatorSeparator5, Me.ToolStripButtonDeleteGL3, Me.ToolStripButtonAddGL3, Me.ToolStripButtonMoveUpGL3})
        Me.BindingNavigatorGL3.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.BindingNavigatorGL3.Location = New System.Drawing.Point(306, 150)
        Me.BindingNavigatorGL3.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.BindingNavigatorGL3.MoveFirstItem = Nothing
        Me.BindingNavigatorGL3.MoveLastItem = Nothing
        Me.BindingNavigatorGL3.MoveNextItem = Nothing
        Me.BindingNavigatorGL3.MovePreviousItem = Nothing
        Me.BindingNavigatorGL3.Name = "BindingNavigatorGL3"
        Me.BindingNavigatorGL3.Padding = New System.Windows.Forms.Padding(0)
        Me.BindingNavigatorGL3.PositionItem = Me.BindingNavigatorPositionItem1
        Me.BindingNavigatorGL3.Size = New System.Drawing.Size(580, 25)
        Me.BindingNavigatorGL3.TabIndex = 9
        Me.BindingNavigatorGL3.Text = "BindingNavigator2"
        '
        'BindingNavigatorCountItem1
        '
        Me.BindingNavigatorCountItem1.Name = "BindingNavigatorCountItem1"
        Me.BindingNavigatorCountItem1.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem1.Text = "of {0}"
        Me.BindingNavigatorCountItem1.ToolTipText = "Total number of items"
        '
        'ToolStripLabelSubeTitle2
        '
        Me.ToolStripLabelSubeTitle2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabelSubeTitle2.ForeColor = System.Drawing.Color.SteelBlue
        Me.ToolStripLabelSubeTitle2.Name = "ToolStripLabelSubeTitle2"
        Me.ToolStripLabelSubeTitle2.Size = New System.Drawing.Size(64, 22)
        Me.ToolStripLabelSubeTitle2.Text = "Third Level"
        '
        'BindingNavigatorSeparator3
        '
        Me.BindingNavigatorSeparator3.Name = "BindingNavigatorSeparator3"
        Me.BindingNavigatorSeparator3.Size = New System.Drawing.Size(6, 25)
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
        'BindingNavigatorSeparator5
        '
        Me.BindingNavigatorSeparator5.Name = "BindingNavigatorSeparator5"
        Me.BindingNavigatorSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonDeleteGL3
        '
        Me.ToolStripButtonDeleteGL3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonDeleteGL3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonDeleteGL3.Image = CType(resources.GetObject("ToolStripButtonDeleteGL3.Image"), System.Drawing.Image)
        Me.ToolStripButtonDeleteGL3.Name = "ToolStripButtonDeleteGL3"
        Me.ToolStripButtonDeleteGL3.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonDeleteGL3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonDeleteGL3.Text = "Delete"
        Me.ToolStripButtonDeleteGL3.Visible = False
        '
        'ToolStripButtonAddGL3
        '
        Me.ToolStripButtonAddGL3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAddGL3.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButtonAddGL3.Image = CType(resources.GetObject("ToolStripButtonAddGL3.Image"), System.Drawing.Image)
        Me.ToolStripButtonAddGL3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddGL3.Name = "ToolStripButtonAddGL3"
        Me.ToolStripButtonAddGL3.Size = New System.Drawing.Size(33, 22)
        Me.ToolStripButtonAddGL3.Text = "Add"
        Me.ToolStripButtonAddGL3.ToolTipText = "Add Third Level"
        Me.ToolStripButtonAddGL3.Visible = False
        '
        'ToolStripButtonMoveUpGL3
        '
        Me.ToolStripButtonMoveUpGL3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonMoveUpGL3.ForeColor = System.Drawing.Color.Black
        Me.ToolStripButtonMoveUpGL3.Image = CType(resources.GetObject("ToolStripButtonMoveUpGL3.Image"), System.Drawing.Image)
        Me.ToolStripButtonMoveUpGL3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonMoveUpGL3.Name = "ToolStripButtonMoveUpGL3"
        Me.ToolStripButtonMoveUpGL3.Size = New System.Drawing.Size(59, 22)
        Me.ToolStripButtonMoveUpGL3.Text = "Move Up"
        Me.ToolStripButtonMoveUpGL3.Visible = False
        '
        'BindingNavigatorGL2
        '
        Me.BindingNavigatorGL2.AddNewItem = Nothing
        Me.BindingNavigatorGL2.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorGL2.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigatorGL2.DeleteItem = Nothing
        Me.BindingNavigatorGL2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigatorGL2.GripMargin = New System.Windows.Forms.Padding(0)
        Me.BindingNavigatorGL2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigatorGL2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabelTableName, Me.ToolStripSeparator3, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator2})
        Me.BindingNavigatorGL2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.BindingNavigatorGL2.Location = New System.Drawing.Point(6, 150)
        Me.BindingNavigatorGL2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.BindingNavigatorGL2.MoveFirstItem = Nothing
        Me.BindingNavigatorGL2.MoveLastItem = Nothing
        Me.BindingNavigatorGL2.MoveNextItem = Nothing
        Me.BindingNavigatorGL2.MovePreviousItem = Nothing
        Me.BindingNavigatorGL2.Name = "BindingNavigatorGL2"
        Me.BindingNavigatorGL2.Padding = New System.Windows.Forms.Padding(0)
        Me.BindingNavigatorGL2.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigatorGL2.Size = New System.Drawing.Size(288, 25)
        Me.BindingNavigatorGL2.Stretch = True
        Me.BindingNavigatorGL2.TabIndex = 8
        Me.BindingNavigatorGL2.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'ToolStripLabelTableName
        '
        Me.ToolStripLabelTableName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabelTableName.ForeColor = System.Drawing.Color.SteelBlue
        Me.ToolStripLabelTableName.Name = "ToolStripLabelTableName"
        Me.ToolStripLabelTableName.Size = New System.Drawing.Size(76, 22)
        Me.ToolStripLabelTableName.Text = "Second Level"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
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
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'DataGridViewGL2
        '
        Me.DataGridViewGL2.AllowUserToAddRows = False
        Me.DataGridViewGL2.AllowUserToDeleteRows = False
        Me.DataGridViewGL2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewGL2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gl2_code, Me.gl2_name, Me.nolevel, Me.idgl1, Me.idgl2})
        Me.DataGridViewGL2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewGL2.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewGL2.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewGL2.Name = "DataGridViewGL2"
        Me.DataGridViewGL2.Size = New System.Drawing.Size(300, 150)
        Me.DataGridViewGL2.TabIndex = 1
        '
        'gl2_code
        '
        Me.gl2_code.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gl2_code.DataPropertyName = "gl2_code"
        Me.gl2_code.HeaderText = "gl2_code"
        Me.gl2_code.Name = "gl2_code"
        Me.gl2_code.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.gl2_code.Visible = False
        '
        'gl2_name
        '
        Me.gl2_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gl2_name.DataPropertyName = "gl2_name"
        Me.gl2_name.HeaderText = "Title-Second Level"
        Me.gl2_name.MaxInputLength = 45
        Me.gl2_name.Name = "gl2_name"
        Me.gl2_name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'nolevel
        '
        Me.nolevel.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.nolevel.DataPropertyName = "nolevel"
        Me.nolevel.HeaderText = "No Level"
        Me.nolevel.Name = "nolevel"
        Me.nolevel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.nolevel.Width = 51
        '
        'idgl1
        '
        Me.idgl1.DataPropertyName = "idgl1"
        Me.idgl1.HeaderText = "idgl1"
        Me.idgl1.Name = "idgl1"
        Me.idgl1.Visible = False
        '
        'idgl2
        '
        Me.idgl2.DataPropertyName = "idgl2"
        Me.idgl2.HeaderText = "idgl2"
        Me.idgl2.Name = "idgl2"
        Me.idgl2.Visible = False
        '
        'DataGridViewGL3
        '
        Me.DataGridViewGL3.AllowUserToAddRows = False
        Me.DataGridViewGL3.AllowUserToDeleteRows = False
        Me.DataGridViewGL3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewGL3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idgl3, Me.idgl21, Me.gl3_code, Me.gl3_code_level, Me.gl3_name, Me.nolevel1})
        Me.DataGridViewGL3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewGL3.Location = New System.Drawing.Point(300, 0)
        Me.DataGridViewGL3.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewGL3.Name = "DataGridViewGL3"
        Me.DataGridViewGL3.Size = New System.Drawing.Size(592, 150)
        Me.DataGridViewGL3.TabIndex = 2
        '
        'idgl3
        '
        Me.idgl3.DataPropertyName = "idgl3"
        Me.idgl3.HeaderText = "idgl3"
        Me.idgl3.Name = "idgl3"
        Me.idgl3.Visible = False
        '
        'idgl21
        '
        Me.idgl21.DataPropertyName = "idgl2"
        Me.idgl21.HeaderText = "idgl2"
        Me.idgl21.Name = "idgl21"
        Me.idgl21.Visible = False
        '
        'gl3_code
        '
        Me.gl3_code.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gl3_code.DataPropertyName = "gl3_code"
        Me.gl3_code.HeaderText = "gl3_code"
        Me.gl3_code.Name = "gl3_code"
        Me.gl3_code.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.gl3_code.Visible = False
        '
        'gl3_code_level
        '
        Me.gl3_code_level.DataPropertyName = "gl3_code_level"
        Me.gl3_code_level.HeaderText = "Code"
        Me.gl3_code_level.MaxInputLength = 10
        Me.gl3_code_level.Name = "gl3_code_level"
        Me.gl3_code_level.Width = 80
        '
        'gl3_name
        '
        Me.gl3_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gl3_name.DataPropertyName = "gl3_name"
        Me.gl3_name.HeaderText = "Title-Third Level"
        Me.gl3_name.MaxInputLength = 70
        Me.gl3_name.Name = "gl3_name"
        Me.gl3_name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'nolevel1
        '
        Me.nolevel1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.nolevel1.DataPropertyName = "nolevel"
        Me.nolevel1.HeaderText = "No Level"
        Me.nolevel1.Name = "nolevel1"
        Me.nolevel1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.nolevel1.Width = 51
        '
        'TableLayoutPanel3rdLevelButton
        '
        Me.TableLayoutPanel3rdLevelButton.AutoSize = True
        Me.TableLayoutPanel3rdLevelButton.ColumnCount = 6
        Me.TableLayoutPanel3rdLevelButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3rdLevelButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3rdLevelButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3rdLevelButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3rdLevelButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3rdLevelButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3rdLevelButton.Controls.Add(Me.ButtonDelete3rdLevel, 2, 0)
        Me.TableLayoutPanel3rdLevelButton.Controls.Add(Me.ButtonAdd3rdLevel, 3, 0)
        Me.TableLayoutPanel3rdLevelButton.Controls.Add(Me.ButtonMoveUp3rdLevel, 4, 0)
        Me.TableLayoutPanel3rdLevelButton.Controls.Add(Me.ButtonChangeSecondLevel, 1, 0)
        Me.TableLayoutPanel3rdLevelButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3rdLevelButton.Location = New System.Drawing.Point(303, 178)
        Me.TableLayoutPanel3rdLevelButton.Name = "TableLayoutPanel3rdLevelButton"
        Me.TableLayoutPanel3rdLevelButton.RowCount = 1
        Me.TableLayoutPanel3rdLevelButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3rdLevelButton.Size = New System.Drawing.Size(586, 41)
        Me.TableLayoutPanel3rdLevelButton.TabIndex = 10
        '
        'ButtonDelete3rdLevel
        '
        Me.ButtonDelete3rdLevel.Location = New System.Drawing.Point(251, 3)
        Me.ButtonDelete3rdLevel.Name = "ButtonDelete3rdLevel"
        Me.ButtonDelete3rdLevel.Size = New System.Drawing.Size(100, 35)
        Me.ButtonDelete3rdLevel.TabIndex = 0
        Me.ButtonDelete3rdLevel.Text = "Delete"
        Me.ButtonDelete3rdLevel.UseVisualStyleBackColor = True
        '
        'ButtonAdd3rdLevel
        '
        Me.ButtonAdd3rdLevel.Location = New System.Drawing.Point(357, 3)
        Me.ButtonAdd3rdLevel.Name = "ButtonAdd3rdLevel"
        Me.ButtonAdd3rdLevel.Size = New System.Drawing.Size(100, 35)
        Me.ButtonAdd3rdLevel.TabIndex = 1
        Me.ButtonAdd3rdLevel.Text = "Add"
        Me.ButtonAdd3rdLevel.UseVisualStyleBackColor = True
        '
        'ButtonMoveUp3rdLevel
        '
        Me.ButtonMoveUp3rdLevel.Location = New System.Drawing.Point(463, 3)
        Me.ButtonMoveUp3rdLevel.Name = "ButtonMoveUp3rdLevel"
        Me.ButtonMoveUp3rdLevel.Size = New System.Drawing.Size(100, 35)
        Me.ButtonMoveUp3rdLevel.TabIndex = 2
        Me.ButtonMoveUp3rdLevel.Text = "Move Up"
        Me.ButtonMoveUp3rdLevel.UseVisualStyleBackColor = True
        '
        'ButtonChangeSecondLevel
        '
        Me.ButtonChangeSecondLevel.Location = New System.Drawing.Point(134, 3)
        Me.ButtonChangeSecondLevel.Name = "ButtonChangeSecondLevel"
        Me.ButtonChangeSecondLevel.Size = New System.Drawing.Size(111, 35)
        Me.ButtonChangeSecondLevel.TabIndex = 3
        Me.ButtonChangeSecondLevel.Text = "Change 2nd Level"
        Me.ButtonChangeSecondLevel.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonDelete2ndLevel, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonAdd2ndLevel, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonMoveUp2ndLevel, 3, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 178)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(294, 41)
        Me.TableLayoutPanel2.TabIndex = 11
        '
        'ButtonDelete2ndLevel
        '
        Me.ButtonDelete2ndLevel.Location = New System.Drawing.Point(34, 3)
        Me.ButtonDelete2ndLevel.Name = "ButtonDelete2ndLevel"
        Me.ButtonDelete2ndLevel.Size = New System.Drawing.Size(75, 35)
        Me.ButtonDelete2ndLevel.TabIndex = 0
        Me.ButtonDelete2ndLevel.Text = "Delete"
        Me.ButtonDelete2ndLevel.UseVisualStyleBackColor = True
        '
        'ButtonAdd2ndLevel
        '
        Me.ButtonAdd2ndLevel.Location = New System.Drawing.Point(115, 3)
        Me.ButtonAdd2ndLevel.Name = "ButtonAdd2ndLevel"
        Me.ButtonAdd2ndLevel.Size = New System.Drawing.Size(75, 35)
        Me.ButtonAdd2ndLevel.TabIndex = 1
        Me.ButtonAdd2ndLevel.Text = "Add"
        Me.ButtonAdd2ndLevel.UseVisualStyleBackColor = True
        '
        'ButtonMoveUp2ndLevel
        '
        Me.ButtonMoveUp2ndLevel.Location = New System.Drawing.Point(196, 3)
        Me.ButtonMoveUp2ndLevel.Name = "ButtonMoveUp2ndLevel"
        Me.ButtonMoveUp2ndLevel.Size = New System.Drawing.Size(75, 35)
        Me.ButtonMoveUp2ndLevel.TabIndex = 2
        Me.ButtonMoveUp2ndLevel.Text = "Move Up"
        Me.ButtonMoveUp2ndLevel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(7, 308)
        Me.Label3.Margin = New System.Windows.Forms.Padding(6, 10, 3, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 17)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Detailed Accounts"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "idgl2"
        Me.DataGridViewTextBoxColumn1.HeaderText = "idgl2"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 8
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "idgl1"
        Me.DataGridViewTextBoxColumn2.HeaderText = "idgl1"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 45
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Visible = False
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "gl2_code"
        Me.DataGridViewTextBoxColumn3.HeaderText = "gl2_code"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 15
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.ToolTipText = "A shorter description of the account"
        Me.DataGridViewTextBoxColumn3.Visible = False
        Me.DataGridViewTextBoxColumn3.Width = 120
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "gl2_name"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Title"
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 45
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "idgl3"
        Me.DataGridViewTextBoxColumn5.HeaderText = "idgl3"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Visible = False
        Me.DataGridViewTextBoxColumn5.Width = 150
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "idgl2"
        Me.DataGridViewTextBoxColumn6.HeaderText = "idgl2"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "gl3_code"
        Me.DataGridViewTextBoxColumn7.HeaderText = "gl3_code"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "gl3_name"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Title"
        Me.DataGridViewTextBoxColumn8.MaxInputLength = 70
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Visible = False
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "gl4_code"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn9.MaxInputLength = 8
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Visible = False
        Me.DataGridViewTextBoxColumn9.Width = 70
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "gl4_name"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "n2"
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn10.HeaderText = "Title"
        Me.DataGridViewTextBoxColumn10.MaxInputLength = 70
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Visible = False
        Me.DataGridViewTextBoxColumn10.Width = 200
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "short_name"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "n2"
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn11.HeaderText = "Short Name"
        Me.DataGridViewTextBoxColumn11.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.Visible = False
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "interest"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "d"
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn12.HeaderText = "Interest"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Visible = False
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "fines"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "d"
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn13.HeaderText = "Fines"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Visible = False
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "rebate"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "d"
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn14.HeaderText = "Rebate"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.Visible = False
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "service"
        Me.DataGridViewTextBoxColumn15.HeaderText = "Service"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn15.Visible = False
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "fines_rate"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "n2"
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn16.HeaderText = "Fines Rate"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn16.Visible = False
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "fines_rate_after"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "n2"
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn17.HeaderText = "Fines Rate After"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn17.Visible = False
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "date_closed"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "d"
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn18.HeaderText = "Date Closed"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn18.Visible = False
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "date_created"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "d"
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn19.HeaderText = "Date Created"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn19.Visible = False
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "last_update"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "d"
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn20.HeaderText = "Last Update"
        Me.DataGridViewTextBoxColumn20.MaxInputLength = 45
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "idusers"
        Me.DataGridViewTextBoxColumn21.HeaderText = "idusers"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Visible = False
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "idgl4"
        Me.DataGridViewTextBoxColumn22.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.Visible = False
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "idproject"
        Me.DataGridViewTextBoxColumn23.HeaderText = "idproject"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.Visible = False
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "idgl3"
        Me.DataGridViewTextBoxColumn24.HeaderText = "idgl3"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.Visible = False
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "gl3_code"
        Me.DataGridViewTextBoxColumn25.HeaderText = "gl3_code"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn25.Visible = False
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "gl3_code_level"
        Me.DataGridViewTextBoxColumn26.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn26.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.Width = 80
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "gl3_name"
        Me.DataGridViewTextBoxColumn27.HeaderText = "Title-Third Level"
        Me.DataGridViewTextBoxColumn27.MaxInputLength = 70
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'gl4_code
        '
        Me.gl4_code.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gl4_code.DataPropertyName = "gl4_code"
        Me.gl4_code.HeaderText = "Code"
        Me.gl4_code.MaxInputLength = 8
        Me.gl4_code.Name = "gl4_code"
        Me.gl4_code.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.gl4_code.Width = 38
        '
        'gl4_name
        '
        Me.gl4_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gl4_name.DataPropertyName = "gl4_name"
        Me.gl4_name.HeaderText = "Title-Details"
        Me.gl4_name.MaxInputLength = 70
        Me.gl4_name.Name = "gl4_name"
        Me.gl4_name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'short_name
        '
        Me.short_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.short_name.DataPropertyName = "short_name"
        Me.short_name.HeaderText = "Short Name"
        Me.short_name.MaxInputLength = 15
        Me.short_name.Name = "short_name"
        Me.short_name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.short_name.ToolTipText = "A shorter description of the account"
        Me.short_name.Width = 69
        '
        'gl3_code1
        '
        Me.gl3_code1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gl3_code1.DataPropertyName = "gl3_code_level"
        Me.gl3_code1.HeaderText = "Code"
        Me.gl3_code1.Name = "gl3_code1"
        Me.gl3_code1.ReadOnly = True
        Me.gl3_code1.Width = 57
        '
        'gl3_name1
        '
        Me.gl3_name1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gl3_name1.DataPropertyName = "gl3_name"
        Me.gl3_name1.HeaderText = "Third Level Title"
        Me.gl3_name1.Name = "gl3_name1"
        Me.gl3_name1.ReadOnly = True
        Me.gl3_name1.Width = 108
        '
        'debit
        '
        Me.debit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.debit.DataPropertyName = "debit"
        Me.debit.HeaderText = "Debit"
        Me.debit.Name = "debit"
        Me.debit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.debit.Width = 38
        '
        'subsidiary
        '
        Me.subsidiary.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.subsidiary.DataPropertyName = "subsidiary"
        Me.subsidiary.HeaderText = "Subsidiary"
        Me.subsidiary.Name = "subsidiary"
        Me.subsidiary.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.subsidiary.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.subsidiary.Visible = False
        Me.subsidiary.Width = 80
        '
        'account
        '
        Me.account.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.account.DataPropertyName = "account"
        Me.account.HeaderText = "Account"
        Me.account.Name = "account"
        Me.account.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.account.Visible = False
        Me.account.Width = 53
        '
        'bank
        '
        Me.bank.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.bank.DataPropertyName = "bank"
        Me.bank.HeaderText = "Bank"
        Me.bank.Name = "bank"
        Me.bank.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.bank.Visible = False
        Me.bank.Width = 38
        '
        'not_deducted
        '
        Me.not_deducted.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.not_deducted.DataPropertyName = "not_deducted"
        Me.not_deducted.HeaderText = "Not Deducted"
        Me.not_deducted.Name = "not_deducted"
        Me.not_deducted.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.not_deducted.Visible = False
        Me.not_deducted.Width = 80
        '
        'interest
        '
        Me.interest.DataPropertyName = "interest"
        Me.interest.HeaderText = "Interest"
        Me.interest.Name = "interest"
        Me.interest.ReadOnly = True
        Me.interest.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.interest.Visible = False
        '
        'service
        '
        Me.service.DataPropertyName = "service"
        Me.service.HeaderText = "Service"
        Me.service.Name = "service"
        Me.service.ReadOnly = True
        Me.service.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.service.Visible = False
        '
        'fines
        '
        Me.fines.DataPropertyName = "fines"
        Me.fines.HeaderText = "Fines"
        Me.fines.Name = "fines"
        Me.fines.ReadOnly = True
        Me.fines.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.fines.Visible = False
        '
        'rebate
        '
        Me.rebate.DataPropertyName = "rebate"
        Me.rebate.HeaderText = "Rebate"
        Me.rebate.Name = "rebate"
        Me.rebate.ReadOnly = True
        Me.rebate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.rebate.Visible = False
        '
        'fines_rate
        '
        Me.fines_rate.DataPropertyName = "fines_rate"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "n2"
        Me.fines_rate.DefaultCellStyle = DataGridViewCellStyle11
        Me.fines_rate.HeaderText = "Fines Rate"
        Me.fines_rate.Name = "fines_rate"
        Me.fines_rate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.fines_rate.Visible = False
        '
        'fines_rate_after
        '
        Me.fines_rate_after.DataPropertyName = "fines_rate_after"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "n2"
        Me.fines_rate_after.DefaultCellStyle = DataGridViewCellStyle12
        Me.fines_rate_after.HeaderText = "Fines Rate After"
        Me.fines_rate_after.Name = "fines_rate_after"
        Me.fines_rate_after.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.fines_rate_after.Visible = False
        '
        'closed1
        '
        Me.closed1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.closed1.DataPropertyName = "closed"
        Me.closed1.HeaderText = "Closed"
        Me.closed1.Name = "closed1"
        Me.closed1.ReadOnly = True
        Me.closed1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.closed1.Width = 45
        '
        'date_closed
        '
        Me.date_closed.DataPropertyName = "date_closed"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "d"
        Me.date_closed.DefaultCellStyle = DataGridViewCellStyle13
        Me.date_closed.HeaderText = "Date Closed"
        Me.date_closed.Name = "date_closed"
        Me.date_closed.ReadOnly = True
        Me.date_closed.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.date_closed.Visible = False
        '
        'date_created
        '
        Me.date_created.DataPropertyName = "date_created"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "d"
        Me.date_created.DefaultCellStyle = DataGridViewCellStyle14
        Me.date_created.HeaderText = "Date Created"
        Me.date_created.Name = "date_created"
        Me.date_created.ReadOnly = True
        Me.date_created.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.date_created.Visible = False
        '
        'last_update
        '
        Me.last_update.DataPropertyName = "last_update"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "d"
        Me.last_update.DefaultCellStyle = DataGridViewCellStyle15
        Me.last_update.HeaderText = "Last Update"
        Me.last_update.Name = "last_update"
        Me.last_update.ReadOnly = True
        Me.last_update.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.last_update.Visible = False
        '
        'idusers
        '
        Me.idusers.DataPropertyName = "idusers"
        Me.idusers.HeaderText = "idusers"
        Me.idusers.Name = "idusers"
        Me.idusers.Visible = False
        '
        'idgl4
        '
        Me.idgl4.DataPropertyName = "idgl4"
        Me.idgl4.HeaderText = "idgl4"
        Me.idgl4.Name = "idgl4"
        Me.idgl4.Visible = False
        '
        'idproject
        '
        Me.idproject.DataPropertyName = "idproject"
        Me.idproject.HeaderText = "idproject"
        Me.idproject.Name = "idproject"
        Me.idproject.Visible = False
        '
        'idgl31
        '
        Me.idgl31.DataPropertyName = "idgl3"
        Me.idgl31.HeaderText = "idgl3"
        Me.idgl31.Name = "idgl31"
        Me.idgl31.Visible = False
        '
        'frmChartofAccounts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 611)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmChartofAccounts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Chart of Accounts"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanelButtons.ResumeLayout(False)
        Me.TableLayoutPanelButtons.PerformLayout()
        Me.TableLayoutPanelLevel1.ResumeLayout(False)
        Me.TableLayoutPanelLevel1.PerformLayout()
        CType(Me.BindingNavigatorGL4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorGL4.ResumeLayout(False)
        Me.BindingNavigatorGL4.PerformLayout()
        CType(Me.DataGridViewGL4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelLevel2.ResumeLayout(False)
        Me.TableLayoutPanelLevel2.PerformLayout()
        CType(Me.BindingNavigatorGL3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorGL3.ResumeLayout(False)
        Me.BindingNavigatorGL3.PerformLayout()
        CType(Me.BindingNavigatorGL2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorGL2.ResumeLayout(False)
        Me.BindingNavigatorGL2.PerformLayout()
        CType(Me.DataGridViewGL2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewGL3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3rdLevelButton.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanelButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents TextBoxSearchAll As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonAddDetails As System.Windows.Forms.Button
    Friend WithEvents ButtonAllAccounts As System.Windows.Forms.Button
    Friend WithEvents ButtonDeleteDetails As System.Windows.Forms.Button
    Friend WithEvents ButtonF1Help As System.Windows.Forms.Button
    Friend WithEvents ButtonRefresh As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonChange3rdLevel As System.Windows.Forms.Button
    Friend WithEvents ButtonList As System.Windows.Forms.Button
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelLevel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBoxFirstLevel As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BindingNavigatorGL4 As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabelSearch As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripTextBoxSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorMoveFirstItem2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridViewGL4 As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanelLevel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BindingNavigatorGL3 As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabelSubeTitle2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonDeleteGL3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonAddGL3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonMoveUpGL3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorGL2 As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabelTableName As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridViewGL2 As System.Windows.Forms.DataGridView
    Friend WithEvents gl2_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl2_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nolevel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents idgl1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewGL3 As System.Windows.Forms.DataGridView
    Friend WithEvents idgl3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl3_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl3_code_level As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl3_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nolevel1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents TableLayoutPanel3rdLevelButton As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonDelete3rdLevel As System.Windows.Forms.Button
    Friend WithEvents ButtonAdd3rdLevel As System.Windows.Forms.Button
    Friend WithEvents ButtonMoveUp3rdLevel As System.Windows.Forms.Button
    Friend WithEvents ButtonChangeSecondLevel As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonDelete2ndLevel As System.Windows.Forms.Button
    Friend WithEvents ButtonAdd2ndLevel As System.Windows.Forms.Button
    Friend WithEvents ButtonMoveUp2ndLevel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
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
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents short_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl3_code1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl3_name1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debit As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents subsidiary As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents account As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents bank As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents not_deducted As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents interest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fines As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rebate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fines_rate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fines_rate_after As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents closed1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents date_closed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents date_created As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents last_update As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idusers As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idproject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl31 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
