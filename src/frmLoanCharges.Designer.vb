<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoanCharges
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
        Dim ComponentResourceManager As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoanCharges))
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.DataGridViewLoanCharges_Type = New System.Windows.Forms.DataGridView()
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
        Me.ToolStripButtonLoanType = New System.Windows.Forms.ToolStripButton()
        Me.DataGridViewLoanCharges = New System.Windows.Forms.DataGridView()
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
        Me.ToolStripTextBox2 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonAddLoanType = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonUpdateLoanItem = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxLoanType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.loan_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl4_code1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.loan_charges_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.interest_rate1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.interest_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.interest_add_on = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.terms = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.terms_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.service_rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.service_add_on = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.service_amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idloan_charges_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.date_entered = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.closed1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.date_closed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idusers = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.range_from = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.range_to = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.flag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.special_loan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl4_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl4_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.debit = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.net_proceed = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.interest_rate = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.percentage = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.days_divisor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.percent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.date_entered1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.closed2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.date_closed1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idloan_charges = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idloan_charges_type1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idusers1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.DataGridViewLoanCharges_Type, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigatorLoanCharges_Type, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorLoanCharges_Type.SuspendLayout()
        CType(Me.DataGridViewLoanCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigatorLoanCharges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorLoanCharges.SuspendLayout()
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
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewLoanCharges_Type, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigatorLoanCharges_Type, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewLoanCharges, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigatorLoanCharges, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.27586!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 51.72414!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(934, 561)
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
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 479)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(934, 82)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(811, 23)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 35)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(705, 23)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(100, 35)
        Me.ButtonSave.TabIndex = 1
        Me.ButtonSave.TabStop = False
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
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
        Me.LabelTitle.Size = New System.Drawing.Size(934, 30)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Loan Charges Table"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DataGridViewLoanCharges_Type
        '
        Me.DataGridViewLoanCharges_Type.AllowUserToAddRows = False
        Me.DataGridViewLoanCharges_Type.AllowUserToDeleteRows = False
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanCharges_Type.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewLoanCharges_Type.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoanCharges_Type.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.loan_type, Me.gl4_code1, Me.loan_charges_type, Me.interest_rate1, Me.interest_type, Me.interest_add_on, Me.terms, Me.terms_type, Me.service_rate, Me.service_add_on, Me.service_amount, Me.idloan_charges_type, Me.idgl4, Me.date_entered, Me.closed1, Me.date_closed, Me.idusers, Me.range_from, Me.range_to, Me.flag, Me.special_loan})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewLoanCharges_Type.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewLoanCharges_Type.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoanCharges_Type.Location = New System.Drawing.Point(3, 66)
        Me.DataGridViewLoanCharges_Type.Name = "DataGridViewLoanCharges_Type"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanCharges_Type.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewLoanCharges_Type.Size = New System.Drawing.Size(928, 168)
        Me.DataGridViewLoanCharges_Type.TabIndex = 1
        '
        'BindingNavigatorLoanCharges_Type
        '
        Me.BindingNavigatorLoanCharges_Type.AddNewItem = Nothing
        Me.BindingNavigatorLoanCharges_Type.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorLoanCharges_Type.CountItem = Me.BindingNavigatorCountItem2
        Me.BindingNavigatorLoanCharges_Type.DeleteItem = Nothing
        Me.BindingNavigatorLoanCharges_Type.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigatorLoanCharges_Type.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigatorLoanCharges_Type.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem2, Me.BindingNavigatorMovePreviousItem2, Me.BindingNavigatorSeparator6, Me.BindingNavigatorPositionItem2, Me.BindingNavigatorCountItem2, Me.BindingNavigatorSeparator7, Me.BindingNavigatorMoveNextItem2, Me.BindingNavigatorMoveLastItem2, Me.BindingNavigatorSeparator8, Me.ToolStripButtonTranDelete, Me.ToolStripSeparator6, Me.ToolStripButtonAddLoanCharges_Type, Me.ToolStripButtonLoanType})
        Me.BindingNavigatorLoanCharges_Type.Location = New System.Drawing.Point(0, 237)
        Me.BindingNavigatorLoanCharges_Type.MoveFirstItem = Me.BindingNavigatorMoveFirstItem2
        Me.BindingNavigatorLoanCharges_Type.MoveLastItem = Me.BindingNavigatorMoveLastItem2
        Me.BindingNavigatorLoanCharges_Type.MoveNextItem = Me.BindingNavigatorMoveNextItem2
        Me.BindingNavigatorLoanCharges_Type.MovePreviousItem = Me.BindingNavigatorMovePreviousItem2
        Me.BindingNavigatorLoanCharges_Type.Name = "BindingNavigatorLoanCharges_Type"
        Me.BindingNavigatorLoanCharges_Type.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.BindingNavigatorLoanCharges_Type.PositionItem = Me.BindingNavigatorPositionItem2
        Me.BindingNavigatorLoanCharges_Type.Size = New System.Drawing.Size(934, 25)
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
        Me.BindingNavigatorMoveFirstItem2.Image = CType(ComponentResourceManager.GetObject("BindingNavigatorMoveFirstItem2.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem2.Name = "BindingNavigatorMoveFirstItem2"
        Me.BindingNavigatorMoveFirstItem2.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem2.Size = New System.Drawing.Size(23, 20)
        Me.BindingNavigatorMoveFirstItem2.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem2
        '
        Me.BindingNavigatorMovePreviousItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem2.Image = CType(ComponentResourceManager.GetObject("BindingNavigatorMovePreviousItem2.Image"), System.Drawing.Image)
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
        Me.BindingNavigatorMoveNextItem2.Image = CType(ComponentResourceManager.GetObject("BindingNavigatorMoveNextItem2.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem2.Name = "BindingNavigatorMoveNextItem2"
        Me.BindingNavigatorMoveNextItem2.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem2.Size = New System.Drawing.Size(23, 20)
        Me.BindingNavigatorMoveNextItem2.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem2
        '
        Me.BindingNavigatorMoveLastItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem2.Image = CType(ComponentResourceManager.GetObject("BindingNavigatorMoveLastItem2.Image"), System.Drawing.Image)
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
        Me.ToolStripButtonTranDelete.Image = CType(ComponentResourceManager.GetObject("ToolStripButtonTranDelete.Image"), System.Drawing.Image)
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
        Me.ToolStripButtonAddLoanCharges_Type.Image = CType(ComponentResourceManager.GetObject("ToolStripButtonAddLoanCharges_Type.Image"), System.Drawing.Image)
        Me.ToolStripButtonAddLoanCharges_Type.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddLoanCharges_Type.Name = "ToolStripButtonAddLoanCharges_Type"
        Me.ToolStripButtonAddLoanCharges_Type.Size = New System.Drawing.Size(33, 20)
        Me.ToolStripButtonAddLoanCharges_Type.Text = "Add"
        '
        'ToolStripButtonLoanType
        '
        Me.ToolStripButtonLoanType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonLoanType.Image = CType(ComponentResourceManager.GetObject("ToolStripButtonLoanType.Image"), System.Drawing.Image)
        Me.ToolStripButtonLoanType.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonLoanType.Name = "ToolStripButtonLoanType"
        Me.ToolStripButtonLoanType.Size = New System.Drawing.Size(64, 20)
        Me.ToolStripButtonLoanType.Text = "Loan Type"
        Me.ToolStripButtonLoanType.Visible = False
        '
        'DataGridViewLoanCharges
        '
        Me.DataGridViewLoanCharges.AllowUserToAddRows = False
        Me.DataGridViewLoanCharges.AllowUserToDeleteRows = False
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanCharges.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewLoanCharges.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoanCharges.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.gl4_name, Me.gl4_code, Me.debit, Me.net_proceed, Me.interest_rate, Me.percentage, Me.days_divisor, Me.percent, Me.amount, Me.date_entered1, Me.closed2, Me.date_closed1, Me.idloan_charges, Me.idgl41, Me.idloan_charges_type1, Me.idusers1})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewLoanCharges.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewLoanCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoanCharges.Location = New System.Drawing.Point(3, 265)
        Me.DataGridViewLoanCharges.Name = "DataGridViewLoanCharges"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanCharges.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewLoanCharges.Size = New System.Drawing.Size(928, 180)
        Me.DataGridViewLoanCharges.TabIndex = 2
        '
        'BindingNavigatorLoanCharges
        '
        Me.BindingNavigatorLoanCharges.AddNewItem = Nothing
        Me.BindingNavigatorLoanCharges.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorLoanCharges.CountItem = Me.ToolStripLabel1
        Me.BindingNavigatorLoanCharges.DeleteItem = Nothing
        Me.BindingNavigatorLoanCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigatorLoanCharges.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigatorLoanCharges.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripTextBox1, Me.ToolStripLabel1, Me.ToolStripSeparator4, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripSeparator7, Me.ToolStripButtonDeleteLoanCharges, Me.ToolStripSeparator10, Me.ToolStripTextBox2, Me.ToolStripButton7, Me.ToolStripSeparator11, Me.ToolStripButtonAddLoanType, Me.ToolStripButtonUpdateLoanItem})
        Me.BindingNavigatorLoanCharges.Location = New System.Drawing.Point(0, 448)
        Me.BindingNavigatorLoanCharges.MoveFirstItem = Me.ToolStripButton2
        Me.BindingNavigatorLoanCharges.MoveLastItem = Me.ToolStripButton5
        Me.BindingNavigatorLoanCharges.MoveNextItem = Me.ToolStripButton4
        Me.BindingNavigatorLoanCharges.MovePreviousItem = Me.ToolStripButton3
        Me.BindingNavigatorLoanCharges.Name = "BindingNavigatorLoanCharges"
        Me.BindingNavigatorLoanCharges.Padding = New System.Windows.Forms.Padding(0, 1, 1, 1)
        Me.BindingNavigatorLoanCharges.PositionItem = Me.ToolStripTextBox1
        Me.BindingNavigatorLoanCharges.Size = New System.Drawing.Size(934, 31)
        Me.BindingNavigatorLoanCharges.TabIndex = 9
        Me.BindingNavigatorLoanCharges.Text = "BindingNavigator1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(35, 26)
        Me.ToolStripLabel1.Text = "of {0}"
        Me.ToolStripLabel1.ToolTipText = "Total number of items"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(ComponentResourceManager.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 26)
        Me.ToolStripButton2.Text = "Move first"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(ComponentResourceManager.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 26)
        Me.ToolStripButton3.Text = "Move previous"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 29)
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
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(ComponentResourceManager.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 26)
        Me.ToolStripButton4.Text = "Move next"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(ComponentResourceManager.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.RightToLeftAutoMirrorImage = True
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 26)
        Me.ToolStripButton5.Text = "Move last"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripButtonDeleteLoanCharges
        '
        Me.ToolStripButtonDeleteLoanCharges.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonDeleteLoanCharges.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonDeleteLoanCharges.Image = CType(ComponentResourceManager.GetObject("ToolStripButtonDeleteLoanCharges.Image"), System.Drawing.Image)
        Me.ToolStripButtonDeleteLoanCharges.Name = "ToolStripButtonDeleteLoanCharges"
        Me.ToolStripButtonDeleteLoanCharges.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonDeleteLoanCharges.Size = New System.Drawing.Size(23, 26)
        Me.ToolStripButtonDeleteLoanCharges.Text = "Delete"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripTextBox2
        '
        Me.ToolStripTextBox2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ToolStripTextBox2.Margin = New System.Windows.Forms.Padding(3)
        Me.ToolStripTextBox2.Name = "ToolStripTextBox2"
        Me.ToolStripTextBox2.Size = New System.Drawing.Size(100, 23)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.Image = CType(ComponentResourceManager.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Padding = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.ToolStripButton7.Size = New System.Drawing.Size(46, 26)
        Me.ToolStripButton7.Text = "Search"
        Me.ToolStripButton7.ToolTipText = "Search an existing document"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripButtonAddLoanType
        '
        Me.ToolStripButtonAddLoanType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAddLoanType.Image = CType(ComponentResourceManager.GetObject("ToolStripButtonAddLoanType.Image"), System.Drawing.Image)
        Me.ToolStripButtonAddLoanType.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddLoanType.Name = "ToolStripButtonAddLoanType"
        Me.ToolStripButtonAddLoanType.Size = New System.Drawing.Size(33, 26)
        Me.ToolStripButtonAddLoanType.Text = "Add"
        '
        'ToolStripButtonUpdateLoanItem
        '
        Me.ToolStripButtonUpdateLoanItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonUpdateLoanItem.Image = CType(ComponentResourceManager.GetObject("ToolStripButtonUpdateLoanItem.Image"), System.Drawing.Image)
        Me.ToolStripButtonUpdateLoanItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonUpdateLoanItem.Name = "ToolStripButtonUpdateLoanItem"
        Me.ToolStripButtonUpdateLoanItem.Size = New System.Drawing.Size(64, 26)
        Me.ToolStripButtonUpdateLoanItem.Text = "Loan Item"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxLoanType, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 33)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(236, 27)
        Me.TableLayoutPanel3.TabIndex = 11
        '
        'ComboBoxLoanType
        '
        Me.ComboBoxLoanType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLoanType.FormattingEnabled = True
        Me.ComboBoxLoanType.Location = New System.Drawing.Point(70, 3)
        Me.ComboBoxLoanType.Name = "ComboBoxLoanType"
        Me.ComboBoxLoanType.Size = New System.Drawing.Size(163, 21)
        Me.ComboBoxLoanType.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(6, 4, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Loan Type"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "loan_type"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Loan Type"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "loan_charges_type"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Loan Charges Type"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 25
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "date_entered"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N4"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn3.HeaderText = "Date Entered"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 6
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "date_closed"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "n2"
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn4.HeaderText = "Date Closed"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "idloan_charges_type"
        Me.DataGridViewTextBoxColumn5.HeaderText = "idloan_charges_type"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Visible = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "idgl4"
        Me.DataGridViewTextBoxColumn6.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "idusers"
        Me.DataGridViewTextBoxColumn7.HeaderText = "idusers"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "gl4_name"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Loan Items"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn8.Visible = False
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "gl4_code"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Visible = False
        Me.DataGridViewTextBoxColumn9.Width = 70
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "percent"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N4"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn10.HeaderText = "Percent"
        Me.DataGridViewTextBoxColumn10.MaxInputLength = 6
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "amount"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "n2"
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn11.HeaderText = "Amount"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "date_entered"
        Me.DataGridViewTextBoxColumn12.HeaderText = "Date Entered"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "date_closed"
        Me.DataGridViewTextBoxColumn13.HeaderText = "Date Closed"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Visible = False
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "idloan_charges"
        Me.DataGridViewTextBoxColumn14.HeaderText = "idloan_charges"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Visible = False
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "idgl4"
        Me.DataGridViewTextBoxColumn15.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Visible = False
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "idloan_charges_type"
        Me.DataGridViewTextBoxColumn16.HeaderText = "idloan_charges_type"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Visible = False
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "idusers"
        Me.DataGridViewTextBoxColumn17.HeaderText = "idusers"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Visible = False
        '
        'loan_type
        '
        Me.loan_type.DataPropertyName = "loan_type"
        Me.loan_type.HeaderText = "Loan Type"
        Me.loan_type.Name = "loan_type"
        Me.loan_type.ReadOnly = True
        Me.loan_type.Visible = False
        '
        'gl4_code1
        '
        Me.gl4_code1.DataPropertyName = "gl4_code"
        Me.gl4_code1.HeaderText = "Code"
        Me.gl4_code1.Name = "gl4_code1"
        Me.gl4_code1.ReadOnly = True
        Me.gl4_code1.Visible = False
        Me.gl4_code1.Width = 70
        '
        'loan_charges_type
        '
        Me.loan_charges_type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.loan_charges_type.DataPropertyName = "loan_charges_type"
        Me.loan_charges_type.HeaderText = "Description"
        Me.loan_charges_type.MaxInputLength = 25
        Me.loan_charges_type.Name = "loan_charges_type"
        '
        'interest_rate1
        '
        Me.interest_rate1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.interest_rate1.DataPropertyName = "interest_rate"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "n4"
        Me.interest_rate1.DefaultCellStyle = DataGridViewCellStyle6
        Me.interest_rate1.HeaderText = "Interest Rate %"
        Me.interest_rate1.Name = "interest_rate1"
        Me.interest_rate1.Width = 88
        '
        'interest_type
        '
        Me.interest_type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.interest_type.DataPropertyName = "interest_type"
        Me.interest_type.HeaderText = "Interest type"
        Me.interest_type.Name = "interest_type"
        Me.interest_type.ReadOnly = True
        Me.interest_type.Width = 83
        '
        'interest_add_on
        '
        Me.interest_add_on.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.interest_add_on.DataPropertyName = "interest_add_on"
        Me.interest_add_on.HeaderText = "Interest Add-On"
        Me.interest_add_on.Name = "interest_add_on"
        Me.interest_add_on.Width = 78
        '
        'terms
        '
        Me.terms.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.terms.DataPropertyName = "terms"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "n2"
        Me.terms.DefaultCellStyle = DataGridViewCellStyle7
        Me.terms.HeaderText = "Terms"
        Me.terms.Name = "terms"
        Me.terms.Width = 61
        '
        'terms_type
        '
        Me.terms_type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.terms_type.DataPropertyName = "terms_type"
        Me.terms_type.HeaderText = "Terms type"
        Me.terms_type.Name = "terms_type"
        Me.terms_type.ReadOnly = True
        Me.terms_type.Width = 78
        '
        'service_rate
        '
        Me.service_rate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.service_rate.DataPropertyName = "service_rate"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "n4"
        Me.service_rate.DefaultCellStyle = DataGridViewCellStyle8
        Me.service_rate.HeaderText = "Service Rate %"
        Me.service_rate.Name = "service_rate"
        Me.service_rate.Width = 89
        '
        'service_add_on
        '
        Me.service_add_on.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.service_add_on.DataPropertyName = "service_add_on"
        Me.service_add_on.HeaderText = "Service Add-On"
        Me.service_add_on.Name = "service_add_on"
        Me.service_add_on.Width = 79
        '
        'service_amount
        '
        Me.service_amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.service_amount.DataPropertyName = "service_amount"
        Me.service_amount.HeaderText = "Service Amount"
        Me.service_amount.MaxInputLength = 6
        Me.service_amount.Name = "service_amount"
        Me.service_amount.Width = 98
        '
        'idloan_charges_type
        '
        Me.idloan_charges_type.DataPropertyName = "idloan_charges_type"
        Me.idloan_charges_type.HeaderText = "idloan_charges_type"
        Me.idloan_charges_type.Name = "idloan_charges_type"
        Me.idloan_charges_type.Visible = False
        '
        'idgl4
        '
        Me.idgl4.DataPropertyName = "idgl4"
        Me.idgl4.HeaderText = "idgl4"
        Me.idgl4.Name = "idgl4"
        Me.idgl4.Visible = False
        '
        'date_entered
        '
        Me.date_entered.DataPropertyName = "date_entered"
        Me.date_entered.HeaderText = "date_entered"
        Me.date_entered.Name = "date_entered"
        Me.date_entered.Visible = False
        '
        'closed1
        '
        Me.closed1.DataPropertyName = "closed"
        Me.closed1.HeaderText = "closed"
        Me.closed1.Name = "closed1"
        Me.closed1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.closed1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.closed1.Visible = False
        '
        'date_closed
        '
        Me.date_closed.DataPropertyName = "date_closed"
        Me.date_closed.HeaderText = "date_closed"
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
        'range_from
        '
        Me.range_from.DataPropertyName = "range_from"
        Me.range_from.HeaderText = "range_from"
        Me.range_from.Name = "range_from"
        Me.range_from.Visible = False
        '
        'range_to
        '
        Me.range_to.DataPropertyName = "range_to"
        Me.range_to.HeaderText = "range_to"
        Me.range_to.Name = "range_to"
        Me.range_to.Visible = False
        '
        'flag
        '
        Me.flag.DataPropertyName = "flag"
        Me.flag.HeaderText = "flag"
        Me.flag.Name = "flag"
        Me.flag.Visible = False
        '
        'special_loan
        '
        Me.special_loan.DataPropertyName = "special_loan"
        Me.special_loan.HeaderText = "Special Loan"
        Me.special_loan.Name = "special_loan"
        Me.special_loan.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.special_loan.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.special_loan.Visible = False
        '
        'gl4_name
        '
        Me.gl4_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gl4_name.DataPropertyName = "gl4_name"
        Me.gl4_name.HeaderText = "Loan Items"
        Me.gl4_name.Name = "gl4_name"
        Me.gl4_name.ReadOnly = True
        Me.gl4_name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
        'debit
        '
        Me.debit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.debit.DataPropertyName = "debit"
        Me.debit.HeaderText = "Debit"
        Me.debit.Name = "debit"
        Me.debit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.debit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.debit.Width = 57
        '
        'net_proceed
        '
        Me.net_proceed.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.net_proceed.DataPropertyName = "net_proceed"
        Me.net_proceed.HeaderText = "Deducted on Loan"
        Me.net_proceed.Name = "net_proceed"
        Me.net_proceed.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.net_proceed.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.net_proceed.Width = 89
        '
        'interest_rate
        '
        Me.interest_rate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.interest_rate.DataPropertyName = "interest_rate"
        Me.interest_rate.HeaderText = "Compute Interest"
        Me.interest_rate.Name = "interest_rate"
        Me.interest_rate.Width = 84
        '
        'percentage
        '
        Me.percentage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.percentage.DataPropertyName = "percentage"
        Me.percentage.HeaderText = "Percentage"
        Me.percentage.Name = "percentage"
        Me.percentage.ReadOnly = True
        Me.percentage.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.percentage.Width = 68
        '
        'days_divisor
        '
        Me.days_divisor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.days_divisor.DataPropertyName = "days_divisor"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "n0"
        Me.days_divisor.DefaultCellStyle = DataGridViewCellStyle3
        Me.days_divisor.HeaderText = "Days"
        Me.days_divisor.Name = "days_divisor"
        Me.days_divisor.Width = 56
        '
        'percent
        '
        Me.percent.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.percent.DataPropertyName = "percent"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N4"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.percent.DefaultCellStyle = DataGridViewCellStyle13
        Me.percent.HeaderText = "Percent"
        Me.percent.MaxInputLength = 6
        Me.percent.Name = "percent"
        Me.percent.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.percent.Width = 50
        '
        'amount
        '
        Me.amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.amount.DataPropertyName = "amount"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "n2"
        Me.amount.DefaultCellStyle = DataGridViewCellStyle15
        Me.amount.HeaderText = "Amount"
        Me.amount.Name = "amount"
        Me.amount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.amount.Width = 49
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
        'closed2
        '
        Me.closed2.DataPropertyName = "closed"
        Me.closed2.HeaderText = "Closed"
        Me.closed2.Name = "closed2"
        Me.closed2.ReadOnly = True
        Me.closed2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.closed2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.closed2.Visible = False
        Me.closed2.Width = 70
        '
        'date_closed1
        '
        Me.date_closed1.DataPropertyName = "date_closed"
        Me.date_closed1.HeaderText = "Date Closed"
        Me.date_closed1.Name = "date_closed1"
        Me.date_closed1.ReadOnly = True
        Me.date_closed1.Visible = False
        '
        'idloan_charges
        '
        Me.idloan_charges.DataPropertyName = "idloan_charges"
        Me.idloan_charges.HeaderText = "idloan_charges"
        Me.idloan_charges.Name = "idloan_charges"
        Me.idloan_charges.Visible = False
        '
        'idgl41
        '
        Me.idgl41.DataPropertyName = "idgl4"
        Me.idgl41.HeaderText = "idgl4"
        Me.idgl41.Name = "idgl41"
        Me.idgl41.Visible = False
        '
        'idloan_charges_type1
        '
        Me.idloan_charges_type1.DataPropertyName = "idloan_charges_type"
        Me.idloan_charges_type1.HeaderText = "idloan_charges_type"
        Me.idloan_charges_type1.Name = "idloan_charges_type1"
        Me.idloan_charges_type1.Visible = False
        '
        'idusers1
        '
        Me.idusers1.DataPropertyName = "idusers"
        Me.idusers1.HeaderText = "idusers"
        Me.idusers1.Name = "idusers1"
        Me.idusers1.Visible = False
        '
        'frmLoanCharges
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(944, 571)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.KeyPreview = True
        Me.Name = "frmLoanCharges"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Loan Charges Table"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.DataGridViewLoanCharges_Type, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorLoanCharges_Type, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorLoanCharges_Type.ResumeLayout(False)
        Me.BindingNavigatorLoanCharges_Type.PerformLayout()
        CType(Me.DataGridViewLoanCharges, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorLoanCharges, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorLoanCharges.ResumeLayout(False)
        Me.BindingNavigatorLoanCharges.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents DataGridViewLoanCharges_Type As System.Windows.Forms.DataGridView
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
    Friend WithEvents ToolStripButtonLoanType As System.Windows.Forms.ToolStripButton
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
    Friend WithEvents ToolStripTextBox2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonAddLoanType As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonUpdateLoanItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents DataGridViewLoanCharges As System.Windows.Forms.DataGridView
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
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBoxLoanType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents loan_type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_code1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents loan_charges_type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest_rate1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest_type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest_add_on As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents terms As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents terms_type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_rate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_add_on As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents service_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan_charges_type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents date_entered As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents closed1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents date_closed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idusers As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents range_from As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents range_to As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents flag As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents special_loan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debit As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents net_proceed As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents interest_rate As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents percentage As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents days_divisor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents percent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents date_entered1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents closed2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents date_closed1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan_charges As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan_charges_type1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idusers1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
