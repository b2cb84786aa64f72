<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProject2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProject2))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ButtonRepair = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.project_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.forward_balance_date = New PririBex.ModuleCalendarCell.CalendarColumn()
        Me.forward_lock = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.initial_mode = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.date_entered = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.user_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.closed1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.date_closed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idusers = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idproject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabelSearch = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripTextBoxSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonDelete = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanelNormalMode = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBoxAccountPrivacy = New System.Windows.Forms.CheckBox()
        Me.TextBoxPrivacyAmount = New System.Windows.Forms.TextBox()
        Me.ComboBoxAccount = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBoxAccount2 = New System.Windows.Forms.ComboBox()
        Me.TextBoxPrivacyAmount2 = New System.Windows.Forms.TextBox()
        Me.ComboBoxAccount3 = New System.Windows.Forms.ComboBox()
        Me.TextBoxPrivacyAmount3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxTIN = New System.Windows.Forms.TextBox()
        Me.CheckBoxAllowPastPeriod = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAllowFutureDate = New System.Windows.Forms.CheckBox()
        Me.DateTimePickerPastPeriod = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePickerFutureDate = New System.Windows.Forms.DateTimePicker()
        Me.CheckBoxAllowUsers = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ButtonSetSystemDate = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DateTimePickerSystemDate = New System.Windows.Forms.DateTimePicker()
        Me.ButtonSetToCurrentDate = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        Me.TableLayoutPanelNormalMode.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridView1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigator1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelNormalMode, 0, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(884, 616)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 8
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSave, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonAdd, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button1, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonRepair, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 180)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(884, 41)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(761, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 35)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSave.Location = New System.Drawing.Point(655, 3)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(100, 35)
        Me.ButtonSave.TabIndex = 1
        Me.ButtonSave.TabStop = False
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAdd.Location = New System.Drawing.Point(549, 3)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(100, 35)
        Me.ButtonAdd.TabIndex = 2
        Me.ButtonAdd.Text = "Add"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(443, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 35)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Help"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'ButtonRepair
        '
        Me.ButtonRepair.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ButtonRepair.Location = New System.Drawing.Point(337, 3)
        Me.ButtonRepair.Name = "ButtonRepair"
        Me.ButtonRepair.Size = New System.Drawing.Size(100, 35)
        Me.ButtonRepair.TabIndex = 3
        Me.ButtonRepair.Text = "Repair"
        Me.ButtonRepair.UseVisualStyleBackColor = True
        Me.ButtonRepair.Visible = False
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.Black
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LabelTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.LabelTitle.Size = New System.Drawing.Size(884, 35)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Project Management"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.project_name, Me.forward_balance_date, Me.forward_lock, Me.initial_mode, Me.date_entered, Me.user_name, Me.closed1, Me.date_closed, Me.idusers, Me.idproject})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.Location = New System.Drawing.Point(0, 35)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(884, 117)
        Me.DataGridView1.TabIndex = 0
        '
        'project_name
        '
        Me.project_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.project_name.DataPropertyName = "project_name"
        Me.project_name.HeaderText = "Project Name"
        Me.project_name.MaxInputLength = 100
        Me.project_name.Name = "project_name"
        '
        'forward_balance_date
        '
        Me.forward_balance_date.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.forward_balance_date.DataPropertyName = "forward_balance_date"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "d"
        Me.forward_balance_date.DefaultCellStyle = DataGridViewCellStyle1
        Me.forward_balance_date.HeaderText = "Forward Date"
        Me.forward_balance_date.Name = "forward_balance_date"
        Me.forward_balance_date.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.forward_balance_date.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.forward_balance_date.Width = 96
        '
        'forward_lock
        '
        Me.forward_lock.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.forward_lock.DataPropertyName = "forward_lock"
        Me.forward_lock.HeaderText = "Project Lock"
        Me.forward_lock.Name = "forward_lock"
        Me.forward_lock.ReadOnly = True
        Me.forward_lock.Width = 73
        '
        'initial_mode
        '
        Me.initial_mode.DataPropertyName = "initial_mode"
        Me.initial_mode.HeaderText = "Initial Mode"
        Me.initial_mode.Name = "initial_mode"
        Me.initial_mode.ReadOnly = True
        Me.initial_mode.Visible = False
        Me.initial_mode.Width = 50
        '
        'date_entered
        '
        Me.date_entered.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.date_entered.DataPropertyName = "date_entered"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "d"
        Me.date_entered.DefaultCellStyle = DataGridViewCellStyle2
        Me.date_entered.HeaderText = "Date Entered"
        Me.date_entered.Name = "date_entered"
        Me.date_entered.ReadOnly = True
        Me.date_entered.Width = 95
        '
        'user_name
        '
        Me.user_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.user_name.DataPropertyName = "user_name"
        Me.user_name.HeaderText = "Created By"
        Me.user_name.Name = "user_name"
        Me.user_name.ReadOnly = True
        Me.user_name.Width = 84
        '
        'closed1
        '
        Me.closed1.DataPropertyName = "closed"
        Me.closed1.HeaderText = "Closed"
        Me.closed1.Name = "closed1"
        Me.closed1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.closed1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.closed1.Visible = False
        '
        'date_closed
        '
        Me.date_closed.DataPropertyName = "date_closed"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "d"
        Me.date_closed.DefaultCellStyle = DataGridViewCellStyle3
        Me.date_closed.HeaderText = "Date Closed"
        Me.date_closed.Name = "date_closed"
        Me.date_closed.Visible = False
        '
        'idusers
        '
        Me.idusers.DataPropertyName = "idusers"
        Me.idusers.HeaderText = "idusers"
        Me.idusers.Name = "idusers"
        Me.idusers.Visible = False
        '
        'idproject
        '
        Me.idproject.DataPropertyName = "idproject"
        Me.idproject.HeaderText = "idproject "
        Me.idproject.Name = "idproject"
        Me.idproject.Visible = False
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigator1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.ToolStripLabelSearch, Me.ToolStripTextBoxSearch, Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.ToolStripButtonDelete})
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 155)
        Me.BindingNavigator1.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigator1.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigator1.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigator1.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator1.Size = New System.Drawing.Size(884, 25)
        Me.BindingNavigator1.TabIndex = 8
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabelSearch
        '
        Me.ToolStripLabelSearch.Name = "ToolStripLabelSearch"
        Me.ToolStripLabelSearch.Size = New System.Drawing.Size(42, 22)
        Me.ToolStripLabelSearch.Text = "Search"
        Me.ToolStripLabelSearch.Visible = False
        '
        'ToolStripTextBoxSearch
        '
        Me.ToolStripTextBoxSearch.Name = "ToolStripTextBoxSearch"
        Me.ToolStripTextBoxSearch.Size = New System.Drawing.Size(100, 25)
        Me.ToolStripTextBoxSearch.Visible = False
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "Move previous"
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
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "Move last"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonDelete
        '
        Me.ToolStripButtonDelete.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonDelete.Image = CType(resources.GetObject("ToolStripButtonDelete.Image"), System.Drawing.Image)
        Me.ToolStripButtonDelete.Name = "ToolStripButtonDelete"
        Me.ToolStripButtonDelete.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonDelete.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonDelete.Text = "Delete"
        '
        'TableLayoutPanelNormalMode
        '
        Me.TableLayoutPanelNormalMode.ColumnCount = 6
        Me.TableLayoutPanelNormalMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelNormalMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelNormalMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 199.0!))
        Me.TableLayoutPanelNormalMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 206.0!))
        Me.TableLayoutPanelNormalMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 158.0!))
        Me.TableLayoutPanelNormalMode.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.CheckBoxAccountPrivacy, 2, 1)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.TextBoxPrivacyAmount, 4, 2)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.ComboBoxAccount, 3, 2)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.Label2, 4, 1)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.ComboBoxAccount2, 3, 3)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.TextBoxPrivacyAmount2, 4, 3)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.ComboBoxAccount3, 3, 4)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.TextBoxPrivacyAmount3, 4, 4)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.Label4, 3, 1)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.Label5, 2, 5)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.TextBoxTIN, 3, 5)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.CheckBoxAllowPastPeriod, 2, 8)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.CheckBoxAllowFutureDate, 2, 9)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.DateTimePickerPastPeriod, 3, 8)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.DateTimePickerFutureDate, 3, 9)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.CheckBoxAllowUsers, 2, 7)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.Label8, 2, 10)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.Label9, 3, 10)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.ButtonSetSystemDate, 2, 13)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.Label3, 1, 1)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.Label7, 1, 6)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.Label6, 2, 12)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.DateTimePickerSystemDate, 3, 12)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.ButtonSetToCurrentDate, 2, 14)
        Me.TableLayoutPanelNormalMode.Controls.Add(Me.LinkLabel1, 1, 13)
        Me.TableLayoutPanelNormalMode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelNormalMode.Location = New System.Drawing.Point(3, 224)
        Me.TableLayoutPanelNormalMode.Name = "TableLayoutPanelNormalMode"
        Me.TableLayoutPanelNormalMode.RowCount = 15
        Me.TableLayoutPanelNormalMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelNormalMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelNormalMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelNormalMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelNormalMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelNormalMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelNormalMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelNormalMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelNormalMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelNormalMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelNormalMode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelNormalMode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanelNormalMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelNormalMode.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelNormalMode.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanelNormalMode.Size = New System.Drawing.Size(878, 389)
        Me.TableLayoutPanelNormalMode.TabIndex = 9
        '
        'CheckBoxAccountPrivacy
        '
        Me.CheckBoxAccountPrivacy.AutoSize = True
        Me.CheckBoxAccountPrivacy.Dock = System.Windows.Forms.DockStyle.Top
        Me.CheckBoxAccountPrivacy.Location = New System.Drawing.Point(237, 3)
        Me.CheckBoxAccountPrivacy.Name = "CheckBoxAccountPrivacy"
        Me.CheckBoxAccountPrivacy.Size = New System.Drawing.Size(193, 17)
        Me.CheckBoxAccountPrivacy.TabIndex = 1
        Me.CheckBoxAccountPrivacy.Text = "Account Privacy"
        Me.CheckBoxAccountPrivacy.UseVisualStyleBackColor = True
        '
        'TextBoxPrivacyAmount
        '
        Me.TextBoxPrivacyAmount.Location = New System.Drawing.Point(642, 31)
        Me.TextBoxPrivacyAmount.Name = "TextBoxPrivacyAmount"
        Me.TextBoxPrivacyAmount.Size = New System.Drawing.Size(121, 20)
        Me.TextBoxPrivacyAmount.TabIndex = 3
        Me.TextBoxPrivacyAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBoxAccount
        '
        Me.ComboBoxAccount.FormattingEnabled = True
        Me.ComboBoxAccount.Location = New System.Drawing.Point(436, 31)
        Me.ComboBoxAccount.Name = "ComboBoxAccount"
        Me.ComboBoxAccount.Size = New System.Drawing.Size(127, 21)
        Me.ComboBoxAccount.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(642, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Private Amount:"
        '
        'ComboBoxAccount2
        '
        Me.ComboBoxAccount2.FormattingEnabled = True
        Me.ComboBoxAccount2.Location = New System.Drawing.Point(436, 58)
        Me.ComboBoxAccount2.Name = "ComboBoxAccount2"
        Me.ComboBoxAccount2.Size = New System.Drawing.Size(127, 21)
        Me.ComboBoxAccount2.TabIndex = 8
        '
        'TextBoxPrivacyAmount2
        '
        Me.TextBoxPrivacyAmount2.Location = New System.Drawing.Point(642, 58)
        Me.TextBoxPrivacyAmount2.Name = "TextBoxPrivacyAmount2"
        Me.TextBoxPrivacyAmount2.Size = New System.Drawing.Size(121, 20)
        Me.TextBoxPrivacyAmount2.TabIndex = 9
        Me.TextBoxPrivacyAmount2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBoxAccount3
        '
        Me.ComboBoxAccount3.FormattingEnabled = True
        Me.ComboBoxAccount3.Location = New System.Drawing.Point(436, 85)
        Me.ComboBoxAccount3.Name = "ComboBoxAccount3"
        Me.ComboBoxAccount3.Size = New System.Drawing.Size(127, 21)
        Me.ComboBoxAccount3.TabIndex = 10
        '
        'TextBoxPrivacyAmount3
        '
        Me.TextBoxPrivacyAmount3.Location = New System.Drawing.Point(642, 85)
        Me.TextBoxPrivacyAmount3.Name = "TextBoxPrivacyAmount3"
        Me.TextBoxPrivacyAmount3.Size = New System.Drawing.Size(121, 20)
        Me.TextBoxPrivacyAmount3.TabIndex = 11
        Me.TextBoxPrivacyAmount3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(436, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Account"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Location = New System.Drawing.Point(237, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(193, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Company TIN #"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxTIN
        '
        Me.TextBoxTIN.Location = New System.Drawing.Point(436, 112)
        Me.TextBoxTIN.Name = "TextBoxTIN"
        Me.TextBoxTIN.Size = New System.Drawing.Size(199, 20)
        Me.TextBoxTIN.TabIndex = 13
        '
        'CheckBoxAllowPastPeriod
        '
        Me.CheckBoxAllowPastPeriod.AutoSize = True
        Me.CheckBoxAllowPastPeriod.Location = New System.Drawing.Point(237, 185)
        Me.CheckBoxAllowPastPeriod.Name = "CheckBoxAllowPastPeriod"
        Me.CheckBoxAllowPastPeriod.Size = New System.Drawing.Size(108, 17)
        Me.CheckBoxAllowPastPeriod.TabIndex = 14
        Me.CheckBoxAllowPastPeriod.Text = "Allow Past Period"
        Me.CheckBoxAllowPastPeriod.UseVisualStyleBackColor = True
        '
        'CheckBoxAllowFutureDate
        '
        Me.CheckBoxAllowFutureDate.AutoSize = True
        Me.CheckBoxAllowFutureDate.Location = New System.Drawing.Point(237, 211)
        Me.CheckBoxAllowFutureDate.Name = "CheckBoxAllowFutureDate"
        Me.CheckBoxAllowFutureDate.Size = New System.Drawing.Size(110, 17)
        Me.CheckBoxAllowFutureDate.TabIndex = 18
        Me.CheckBoxAllowFutureDate.Text = "Allow Future Date"
        Me.CheckBoxAllowFutureDate.UseVisualStyleBackColor = True
        '
        'DateTimePickerPastPeriod
        '
        Me.DateTimePickerPastPeriod.CustomFormat = "MMMM-yyyy"
        Me.DateTimePickerPastPeriod.Location = New System.Drawing.Point(436, 185)
        Me.DateTimePickerPastPeriod.Name = "DateTimePickerPastPeriod"
        Me.DateTimePickerPastPeriod.Size = New System.Drawing.Size(199, 20)
        Me.DateTimePickerPastPeriod.TabIndex = 15
        '
        'DateTimePickerFutureDate
        '
        Me.DateTimePickerFutureDate.Location = New System.Drawing.Point(436, 211)
        Me.DateTimePickerFutureDate.Name = "DateTimePickerFutureDate"
        Me.DateTimePickerFutureDate.Size = New System.Drawing.Size(199, 20)
        Me.DateTimePickerFutureDate.TabIndex = 19
        '
        'CheckBoxAllowUsers
        '
        Me.CheckBoxAllowUsers.AutoSize = True
        Me.CheckBoxAllowUsers.Location = New System.Drawing.Point(237, 162)
        Me.CheckBoxAllowUsers.Name = "CheckBoxAllowUsers"
        Me.CheckBoxAllowUsers.Size = New System.Drawing.Size(159, 17)
        Me.CheckBoxAllowUsers.TabIndex = 21
        Me.CheckBoxAllowUsers.Text = "Allow Users to Change Date"
        Me.CheckBoxAllowUsers.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(237, 234)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(123, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Number of Days Allowed"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(436, 234)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(2)
        Me.Label9.Size = New System.Drawing.Size(44, 17)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "5 Days"
        '
        'ButtonSetSystemDate
        '
        Me.ButtonSetSystemDate.Location = New System.Drawing.Point(237, 306)
        Me.ButtonSetSystemDate.Name = "ButtonSetSystemDate"
        Me.ButtonSetSystemDate.Size = New System.Drawing.Size(193, 35)
        Me.ButtonSetSystemDate.TabIndex = 24
        Me.ButtonSetSystemDate.Text = "Next System Date"
        Me.ButtonSetSystemDate.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(23, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(5)
        Me.Label3.Size = New System.Drawing.Size(118, 28)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Global Settings"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(23, 135)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(3)
        Me.Label7.Size = New System.Drawing.Size(184, 24)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Transaction Date Settings"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(237, 273)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(3)
        Me.Label6.Size = New System.Drawing.Size(102, 22)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "System Date"
        '
        'DateTimePickerSystemDate
        '
        Me.TableLayoutPanelNormalMode.SetColumnSpan(Me.DateTimePickerSystemDate, 2)
        Me.DateTimePickerSystemDate.Enabled = False
        Me.DateTimePickerSystemDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerSystemDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DateTimePickerSystemDate.Location = New System.Drawing.Point(436, 276)
        Me.DateTimePickerSystemDate.Name = "DateTimePickerSystemDate"
        Me.DateTimePickerSystemDate.Size = New System.Drawing.Size(264, 24)
        Me.DateTimePickerSystemDate.TabIndex = 17
        '
        'ButtonSetToCurrentDate
        '
        Me.ButtonSetToCurrentDate.Location = New System.Drawing.Point(237, 347)
        Me.ButtonSetToCurrentDate.Name = "ButtonSetToCurrentDate"
        Me.ButtonSetToCurrentDate.Size = New System.Drawing.Size(193, 35)
        Me.ButtonSetToCurrentDate.TabIndex = 25
        Me.ButtonSetToCurrentDate.Text = "Set to Current Date"
        Me.ButtonSetToCurrentDate.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(23, 303)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(79, 13)
        Me.LinkLabel1.TabIndex = 26
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "See the Details"
        '
        'frmProject2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(894, 626)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmProject2"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Project File"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        Me.TableLayoutPanelNormalMode.ResumeLayout(False)
        Me.TableLayoutPanelNormalMode.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ToolStripButtonDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabelSearch As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripTextBoxSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonRepair As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanelNormalMode As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CheckBoxAccountPrivacy As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPrivacyAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxAccount As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxAccount2 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxPrivacyAmount2 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxAccount3 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxPrivacyAmount3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTIN As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxAllowPastPeriod As System.Windows.Forms.CheckBox
    Friend WithEvents DateTimePickerPastPeriod As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerSystemDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckBoxAllowFutureDate As System.Windows.Forms.CheckBox
    Friend WithEvents DateTimePickerFutureDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxAllowUsers As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ButtonSetSystemDate As System.Windows.Forms.Button
    Friend WithEvents ButtonSetToCurrentDate As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents project_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend forward_balance_date As PririBex.ModuleCalendarCell.CalendarColumn
    Friend WithEvents forward_lock As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents initial_mode As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents date_entered As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents user_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents closed1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents date_closed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idusers As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idproject As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
