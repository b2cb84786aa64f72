<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiscalYear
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiscalYear))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.DataGridViewFiscalYear = New System.Windows.Forms.DataGridView()
        Me.fiscal_year = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.date_entered = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idfiscal_year = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idusers = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewFiscalMonth = New System.Windows.Forms.DataGridView()
        Me.fiscal_month = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.month_beg = New PririBex.ModuleCalendarCell.CalendarColumn()
        Me.month_end = New PririBex.ModuleCalendarCell.CalendarColumn()
        Me.date_entered1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idfiscal_month = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idfiscal_year1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idusers1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanelFiscalYear = New System.Windows.Forms.TableLayoutPanel()
        Me.BindingNavigatorLoanCharges_Type = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem2 = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem2 = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonTranDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonAddLoanCharges_Type = New System.Windows.Forms.ToolStripButton()
        Me.NumericUpDownYear = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanelFiscalMonth = New System.Windows.Forms.TableLayoutPanel()
        Me.BindingNavigatorLoanCharges = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonDeleteLoanCharges = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonAddLoanType = New System.Windows.Forms.ToolStripButton()
        Me.DateTimePickerFiscalMonth = New System.Windows.Forms.DateTimePicker()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.DataGridViewFiscalYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewFiscalMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelFiscalYear.SuspendLayout()
        CType(Me.BindingNavigatorLoanCharges_Type, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorLoanCharges_Type.SuspendLayout()
        CType(Me.NumericUpDownYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelFiscalMonth.SuspendLayout()
        CType(Me.BindingNavigatorLoanCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorLoanCharges.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewFiscalYear, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewFiscalMonth, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelFiscalYear, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelFiscalMonth, 0, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(484, 562)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSave, 2, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 493)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(484, 69)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(386, 23)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(305, 23)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 1
        Me.ButtonSave.TabStop = False
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.Transparent
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(484, 25)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Fiscal Year Setup"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridViewFiscalYear
        '
        Me.DataGridViewFiscalYear.AllowUserToAddRows = False
        Me.DataGridViewFiscalYear.AllowUserToDeleteRows = False
        Me.DataGridViewFiscalYear.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewFiscalYear.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fiscal_year, Me.date_entered, Me.idfiscal_year, Me.idusers})
        Me.DataGridViewFiscalYear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewFiscalYear.Location = New System.Drawing.Point(3, 28)
        Me.DataGridViewFiscalYear.Name = "DataGridViewFiscalYear"
        Me.DataGridViewFiscalYear.Size = New System.Drawing.Size(478, 124)
        Me.DataGridViewFiscalYear.TabIndex = 7
        '
        'fiscal_year
        '
        Me.fiscal_year.DataPropertyName = "fiscal_year"
        Me.fiscal_year.HeaderText = "Fiscal Year"
        Me.fiscal_year.MaxInputLength = 4
        Me.fiscal_year.Name = "fiscal_year"
        Me.fiscal_year.ReadOnly = True
        '
        'date_entered
        '
        Me.date_entered.DataPropertyName = "date_entered"
        DataGridViewCellStyle1.Format = "d2"
        Me.date_entered.DefaultCellStyle = DataGridViewCellStyle1
        Me.date_entered.HeaderText = "Date Entered"
        Me.date_entered.Name = "date_entered"
        Me.date_entered.ReadOnly = True
        Me.date_entered.Visible = False
        '
        'idfiscal_year
        '
        Me.idfiscal_year.DataPropertyName = "idfiscal_year"
        Me.idfiscal_year.HeaderText = "idfiscal_year"
        Me.idfiscal_year.Name = "idfiscal_year"
        Me.idfiscal_year.Visible = False
        '
        'idusers
        '
        Me.idusers.DataPropertyName = "idusers"
        Me.idusers.HeaderText = "idusers"
        Me.idusers.Name = "idusers"
        Me.idusers.Visible = False
        '
        'DataGridViewFiscalMonth
        '
        Me.DataGridViewFiscalMonth.AllowUserToAddRows = False
        Me.DataGridViewFiscalMonth.AllowUserToDeleteRows = False
        Me.DataGridViewFiscalMonth.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewFiscalMonth.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fiscal_month, Me.month_beg, Me.month_end, Me.date_entered1, Me.idfiscal_month, Me.idfiscal_year1, Me.idusers1})
        Me.DataGridViewFiscalMonth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewFiscalMonth.Location = New System.Drawing.Point(3, 189)
        Me.DataGridViewFiscalMonth.Name = "DataGridViewFiscalMonth"
        Me.DataGridViewFiscalMonth.Size = New System.Drawing.Size(478, 270)
        Me.DataGridViewFiscalMonth.TabIndex = 10
        '
        'fiscal_month
        '
        Me.fiscal_month.DataPropertyName = "fiscal_month"
        Me.fiscal_month.HeaderText = "Fiscal Month"
        Me.fiscal_month.MaxInputLength = 20
        Me.fiscal_month.Name = "fiscal_month"
        Me.fiscal_month.ReadOnly = True
        '
        'month_beg
        '
        Me.month_beg.DataPropertyName = "month_beg"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.month_beg.DefaultCellStyle = DataGridViewCellStyle2
        Me.month_beg.HeaderText = "Beg Date Month"
        Me.month_beg.Name = "month_beg"
        Me.month_beg.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.month_beg.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'month_end
        '
        Me.month_end.DataPropertyName = "month_end"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.month_end.DefaultCellStyle = DataGridViewCellStyle3
        Me.month_end.HeaderText = "End Date Month"
        Me.month_end.Name = "month_end"
        Me.month_end.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.month_end.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'date_entered1
        '
        Me.date_entered1.DataPropertyName = "date_entered"
        Me.date_entered1.HeaderText = "Date Entered"
        Me.date_entered1.Name = "date_entered1"
        Me.date_entered1.ReadOnly = True
        Me.date_entered1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.date_entered1.Visible = False
        '
        'idfiscal_month
        '
        Me.idfiscal_month.DataPropertyName = "idfiscal_month"
        Me.idfiscal_month.HeaderText = "idfiscal_month"
        Me.idfiscal_month.Name = "idfiscal_month"
        Me.idfiscal_month.Visible = False
        '
        'idfiscal_year1
        '
        Me.idfiscal_year1.DataPropertyName = "idfiscal_year"
        Me.idfiscal_year1.HeaderText = "idfiscal_year"
        Me.idfiscal_year1.Name = "idfiscal_year1"
        Me.idfiscal_year1.Visible = False
        '
        'idusers1
        '
        Me.idusers1.DataPropertyName = "idusers"
        Me.idusers1.HeaderText = "idusers"
        Me.idusers1.Name = "idusers1"
        Me.idusers1.Visible = False
        '
        'TableLayoutPanelFiscalYear
        '
        Me.TableLayoutPanelFiscalYear.AutoSize = True
        Me.TableLayoutPanelFiscalYear.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelFiscalYear.ColumnCount = 3
        Me.TableLayoutPanelFiscalYear.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelFiscalYear.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelFiscalYear.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelFiscalYear.Controls.Add(Me.BindingNavigatorLoanCharges_Type, 0, 0)
        Me.TableLayoutPanelFiscalYear.Controls.Add(Me.NumericUpDownYear, 2, 0)
        Me.TableLayoutPanelFiscalYear.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanelFiscalYear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelFiscalYear.Location = New System.Drawing.Point(0, 155)
        Me.TableLayoutPanelFiscalYear.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelFiscalYear.Name = "TableLayoutPanelFiscalYear"
        Me.TableLayoutPanelFiscalYear.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.TableLayoutPanelFiscalYear.RowCount = 1
        Me.TableLayoutPanelFiscalYear.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelFiscalYear.Size = New System.Drawing.Size(484, 31)
        Me.TableLayoutPanelFiscalYear.TabIndex = 11
        '
        'BindingNavigatorLoanCharges_Type
        '
        Me.BindingNavigatorLoanCharges_Type.AddNewItem = Nothing
        Me.BindingNavigatorLoanCharges_Type.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorLoanCharges_Type.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BindingNavigatorLoanCharges_Type.CountItem = Me.BindingNavigatorCountItem2
        Me.BindingNavigatorLoanCharges_Type.DeleteItem = Nothing
        Me.BindingNavigatorLoanCharges_Type.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigatorLoanCharges_Type.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigatorLoanCharges_Type.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem2, Me.BindingNavigatorMovePreviousItem2, Me.BindingNavigatorSeparator6, Me.BindingNavigatorPositionItem2, Me.BindingNavigatorCountItem2, Me.BindingNavigatorSeparator7, Me.BindingNavigatorMoveNextItem2, Me.BindingNavigatorMoveLastItem2, Me.BindingNavigatorSeparator8, Me.ToolStripButtonTranDelete, Me.ToolStripSeparator6, Me.ToolStripButtonAddLoanCharges_Type})
        Me.BindingNavigatorLoanCharges_Type.Location = New System.Drawing.Point(0, 3)
        Me.BindingNavigatorLoanCharges_Type.MoveFirstItem = Me.BindingNavigatorMoveFirstItem2
        Me.BindingNavigatorLoanCharges_Type.MoveLastItem = Me.BindingNavigatorMoveLastItem2
        Me.BindingNavigatorLoanCharges_Type.MoveNextItem = Me.BindingNavigatorMoveNextItem2
        Me.BindingNavigatorLoanCharges_Type.MovePreviousItem = Me.BindingNavigatorMovePreviousItem2
        Me.BindingNavigatorLoanCharges_Type.Name = "BindingNavigatorLoanCharges_Type"
        Me.BindingNavigatorLoanCharges_Type.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.BindingNavigatorLoanCharges_Type.PositionItem = Me.BindingNavigatorPositionItem2
        Me.BindingNavigatorLoanCharges_Type.Size = New System.Drawing.Size(349, 25)
        Me.BindingNavigatorLoanCharges_Type.TabIndex = 8
        Me.BindingNavigatorLoanCharges_Type.Text = "BindingNavigator1"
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
        'ToolStripButtonTranDelete
        '
        Me.ToolStripButtonTranDelete.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonTranDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonTranDelete.Image = CType(resources.GetObject("ToolStripButtonTranDelete.Image"), System.Drawing.Image)
        Me.ToolStripButtonTranDelete.Name = "ToolStripButtonTranDelete"
        Me.ToolStripButtonTranDelete.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonTranDelete.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButtonTranDelete.Text = "Delete"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButtonAddLoanCharges_Type
        '
        Me.ToolStripButtonAddLoanCharges_Type.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAddLoanCharges_Type.Image = CType(resources.GetObject("ToolStripButtonAddLoanCharges_Type.Image"), System.Drawing.Image)
        Me.ToolStripButtonAddLoanCharges_Type.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddLoanCharges_Type.Name = "ToolStripButtonAddLoanCharges_Type"
        Me.ToolStripButtonAddLoanCharges_Type.Size = New System.Drawing.Size(33, 20)
        Me.ToolStripButtonAddLoanCharges_Type.Text = "Add"
        '
        'NumericUpDownYear
        '
        Me.NumericUpDownYear.AutoSize = True
        Me.NumericUpDownYear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NumericUpDownYear.Location = New System.Drawing.Point(384, 6)
        Me.NumericUpDownYear.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.NumericUpDownYear.Maximum = New Decimal(New Integer() {2999, 0, 0, 0})
        Me.NumericUpDownYear.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NumericUpDownYear.Name = "NumericUpDownYear"
        Me.NumericUpDownYear.Size = New System.Drawing.Size(100, 20)
        Me.NumericUpDownYear.TabIndex = 2
        Me.NumericUpDownYear.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(352, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 25)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Year"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanelFiscalMonth
        '
        Me.TableLayoutPanelFiscalMonth.AutoSize = True
        Me.TableLayoutPanelFiscalMonth.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelFiscalMonth.ColumnCount = 2
        Me.TableLayoutPanelFiscalMonth.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelFiscalMonth.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelFiscalMonth.Controls.Add(Me.BindingNavigatorLoanCharges, 0, 0)
        Me.TableLayoutPanelFiscalMonth.Controls.Add(Me.DateTimePickerFiscalMonth, 1, 0)
        Me.TableLayoutPanelFiscalMonth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelFiscalMonth.Location = New System.Drawing.Point(0, 462)
        Me.TableLayoutPanelFiscalMonth.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelFiscalMonth.Name = "TableLayoutPanelFiscalMonth"
        Me.TableLayoutPanelFiscalMonth.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.TableLayoutPanelFiscalMonth.RowCount = 1
        Me.TableLayoutPanelFiscalMonth.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelFiscalMonth.Size = New System.Drawing.Size(484, 31)
        Me.TableLayoutPanelFiscalMonth.TabIndex = 12
        '
        'BindingNavigatorLoanCharges
        '
        Me.BindingNavigatorLoanCharges.AddNewItem = Nothing
        Me.BindingNavigatorLoanCharges.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorLoanCharges.CountItem = Me.ToolStripLabel1
        Me.BindingNavigatorLoanCharges.DeleteItem = Nothing
        Me.BindingNavigatorLoanCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigatorLoanCharges.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigatorLoanCharges.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripTextBox1, Me.ToolStripLabel1, Me.ToolStripSeparator4, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripSeparator7, Me.ToolStripButtonDeleteLoanCharges, Me.ToolStripSeparator10, Me.ToolStripButtonAddLoanType})
        Me.BindingNavigatorLoanCharges.Location = New System.Drawing.Point(0, 3)
        Me.BindingNavigatorLoanCharges.MoveFirstItem = Me.ToolStripButton2
        Me.BindingNavigatorLoanCharges.MoveLastItem = Me.ToolStripButton5
        Me.BindingNavigatorLoanCharges.MoveNextItem = Me.ToolStripButton4
        Me.BindingNavigatorLoanCharges.MovePreviousItem = Me.ToolStripButton3
        Me.BindingNavigatorLoanCharges.Name = "BindingNavigatorLoanCharges"
        Me.BindingNavigatorLoanCharges.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.BindingNavigatorLoanCharges.PositionItem = Me.ToolStripTextBox1
        Me.BindingNavigatorLoanCharges.Size = New System.Drawing.Size(281, 25)
        Me.BindingNavigatorLoanCharges.TabIndex = 9
        Me.BindingNavigatorLoanCharges.Text = "BindingNavigator1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(35, 20)
        Me.ToolStripLabel1.Text = "of {0}"
        Me.ToolStripLabel1.ToolTipText = "Total number of items"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton2.Text = "Move first"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton3.Text = "Move previous"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 23)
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
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton4.Text = "Move next"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton5.Text = "Move last"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButtonDeleteLoanCharges
        '
        Me.ToolStripButtonDeleteLoanCharges.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonDeleteLoanCharges.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonDeleteLoanCharges.Image = CType(resources.GetObject("ToolStripButtonDeleteLoanCharges.Image"), System.Drawing.Image)
        Me.ToolStripButtonDeleteLoanCharges.Name = "ToolStripButtonDeleteLoanCharges"
        Me.ToolStripButtonDeleteLoanCharges.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonDeleteLoanCharges.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButtonDeleteLoanCharges.Text = "Delete"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButtonAddLoanType
        '
        Me.ToolStripButtonAddLoanType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAddLoanType.Image = CType(resources.GetObject("ToolStripButtonAddLoanType.Image"), System.Drawing.Image)
        Me.ToolStripButtonAddLoanType.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddLoanType.Name = "ToolStripButtonAddLoanType"
        Me.ToolStripButtonAddLoanType.Size = New System.Drawing.Size(33, 20)
        Me.ToolStripButtonAddLoanType.Text = "Add"
        '
        'DateTimePickerFiscalMonth
        '
        Me.DateTimePickerFiscalMonth.CustomFormat = "MMMM-dd-yyyy"
        Me.DateTimePickerFiscalMonth.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerFiscalMonth.Location = New System.Drawing.Point(284, 3)
        Me.DateTimePickerFiscalMonth.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.DateTimePickerFiscalMonth.Name = "DateTimePickerFiscalMonth"
        Me.DateTimePickerFiscalMonth.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePickerFiscalMonth.TabIndex = 10
        '
        'frmFiscalYear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 562)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFiscalYear"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fiscal Year Setup"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.DataGridViewFiscalYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewFiscalMonth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelFiscalYear.ResumeLayout(False)
        Me.TableLayoutPanelFiscalYear.PerformLayout()
        CType(Me.BindingNavigatorLoanCharges_Type, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorLoanCharges_Type.ResumeLayout(False)
        Me.BindingNavigatorLoanCharges_Type.PerformLayout()
        CType(Me.NumericUpDownYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelFiscalMonth.ResumeLayout(False)
        Me.TableLayoutPanelFiscalMonth.PerformLayout()
        CType(Me.BindingNavigatorLoanCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorLoanCharges.ResumeLayout(False)
        Me.BindingNavigatorLoanCharges.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents DataGridViewFiscalYear As System.Windows.Forms.DataGridView
    Friend WithEvents BindingNavigatorLoanCharges_Type As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonTranDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonAddLoanCharges_Type As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorLoanCharges As System.Windows.Forms.BindingNavigator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonDeleteLoanCharges As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonAddLoanType As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents DataGridViewFiscalMonth As System.Windows.Forms.DataGridView
    Friend WithEvents NumericUpDownYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanelFiscalYear As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fiscal_year As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents date_entered As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idfiscal_year As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idusers As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanelFiscalMonth As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DateTimePickerFiscalMonth As System.Windows.Forms.DateTimePicker
    Friend WithEvents fiscal_month As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend month_beg As PririBex.ModuleCalendarCell.CalendarColumn
    Friend month_end As PririBex.ModuleCalendarCell.CalendarColumn
    Friend WithEvents date_entered1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idfiscal_month As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idfiscal_year1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idusers1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
