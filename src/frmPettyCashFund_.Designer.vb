<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPettyCashFund_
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPettyCashFund_))
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle4 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewPettyCashDocs = New System.Windows.Forms.DataGridView()
        Me.DataGridViewForReplenishment = New System.Windows.Forms.DataGridView()
        Me.ButtonGoRight = New System.Windows.Forms.Button()
        Me.ButtonGoLeft = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelTotalAmount = New System.Windows.Forms.Label()
        Me.TextBoxTotalAmount = New System.Windows.Forms.TextBox()
        Me.doc_num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total_amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtran = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingNavigatorReplenishment = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorPettyCash = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorMoveFirstItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem1 = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorCountItem1 = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem1 = New System.Windows.Forms.ToolStripButton()
        Me.doc_num_selected = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_date_selected = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total_amount_selected = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtran_selected = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtran_pettycash = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idpettycash = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.DataGridViewPettyCashDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewForReplenishment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigatorReplenishment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorReplenishment.SuspendLayout()
        CType(Me.BindingNavigatorPettyCash, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorPettyCash.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(834, 562)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSave, 1, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 510)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(828, 49)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(730, 13)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(649, 13)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 1
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.SteelBlue
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(834, 25)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Replenishment"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.64562!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.35438!))
        Me.TableLayoutPanel3.Controls.Add(Me.DataGridViewPettyCashDocs, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.DataGridViewForReplenishment, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonGoRight, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonGoLeft, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelTotalAmount, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxTotalAmount, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.BindingNavigatorReplenishment, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.BindingNavigatorPettyCash, 0, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 28)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 6
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(828, 410)
        Me.TableLayoutPanel3.TabIndex = 9
        '
        'DataGridViewPettyCashDocs
        '
        Me.DataGridViewPettyCashDocs.AllowUserToAddRows = False
        Me.DataGridViewPettyCashDocs.AllowUserToDeleteRows = False
        Me.DataGridViewPettyCashDocs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewPettyCashDocs.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num, Me.doc_date, Me.total_amount, Me.idtran})
        Me.DataGridViewPettyCashDocs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewPettyCashDocs.Location = New System.Drawing.Point(6, 23)
        Me.DataGridViewPettyCashDocs.Margin = New System.Windows.Forms.Padding(6, 3, 6, 3)
        Me.DataGridViewPettyCashDocs.Name = "DataGridViewPettyCashDocs"
        Me.DataGridViewPettyCashDocs.ReadOnly = True
        Me.DataGridViewPettyCashDocs.Size = New System.Drawing.Size(366, 300)
        Me.DataGridViewPettyCashDocs.TabIndex = 2
        '
        'DataGridViewForReplenishment
        '
        Me.DataGridViewForReplenishment.AllowUserToAddRows = False
        Me.DataGridViewForReplenishment.AllowUserToDeleteRows = False
        Me.DataGridViewForReplenishment.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewForReplenishment.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num_selected, Me.doc_date_selected, Me.total_amount_selected, Me.idtran_selected, Me.idtran_pettycash, Me.idpettycash})
        Me.DataGridViewForReplenishment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewForReplenishment.Location = New System.Drawing.Point(462, 23)
        Me.DataGridViewForReplenishment.Name = "DataGridViewForReplenishment"
        Me.DataGridViewForReplenishment.ReadOnly = True
        Me.DataGridViewForReplenishment.Size = New System.Drawing.Size(363, 300)
        Me.DataGridViewForReplenishment.TabIndex = 3
        '
        'ButtonGoRight
        '
        Me.ButtonGoRight.Location = New System.Drawing.Point(381, 349)
        Me.ButtonGoRight.Name = "ButtonGoRight"
        Me.ButtonGoRight.Size = New System.Drawing.Size(75, 23)
        Me.ButtonGoRight.TabIndex = 4
        Me.ButtonGoRight.Text = ">"
        Me.ButtonGoRight.UseVisualStyleBackColor = True
        '
        'ButtonGoLeft
        '
        Me.ButtonGoLeft.Location = New System.Drawing.Point(381, 378)
        Me.ButtonGoLeft.Name = "ButtonGoLeft"
        Me.ButtonGoLeft.Size = New System.Drawing.Size(75, 23)
        Me.ButtonGoLeft.TabIndex = 5
        Me.ButtonGoLeft.Text = "<"
        Me.ButtonGoLeft.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Petty Cash Documents"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(462, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Selected for Replenisment"
        '
        'LabelTotalAmount
        '
        Me.LabelTotalAmount.AutoSize = True
        Me.LabelTotalAmount.Location = New System.Drawing.Point(462, 346)
        Me.LabelTotalAmount.Name = "LabelTotalAmount"
        Me.LabelTotalAmount.Size = New System.Drawing.Size(70, 13)
        Me.LabelTotalAmount.TabIndex = 8
        Me.LabelTotalAmount.Text = "Total Amount"
        '
        'TextBoxTotalAmount
        '
        Me.TextBoxTotalAmount.Location = New System.Drawing.Point(462, 378)
        Me.TextBoxTotalAmount.Name = "TextBoxTotalAmount"
        Me.TextBoxTotalAmount.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxTotalAmount.TabIndex = 9
        '
        'doc_num
        '
        Me.doc_num.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.doc_num.DataPropertyName = "doc_num"
        Me.doc_num.FillWeight = 80.0!
        Me.doc_num.HeaderText = "Reference Number"
        Me.doc_num.Name = "doc_num"
        Me.doc_num.ReadOnly = True
        '
        'doc_date
        '
        Me.doc_date.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.doc_date.DataPropertyName = "doc_date"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.doc_date.DefaultCellStyle = DataGridViewCellStyle1
        Me.doc_date.FillWeight = 80.0!
        Me.doc_date.HeaderText = "Date"
        Me.doc_date.Name = "doc_date"
        Me.doc_date.ReadOnly = True
        '
        'total_amount
        '
        Me.total_amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.total_amount.DataPropertyName = "total_amount"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "n2"
        Me.total_amount.DefaultCellStyle = DataGridViewCellStyle2
        Me.total_amount.HeaderText = "Total Amount"
        Me.total_amount.Name = "total_amount"
        Me.total_amount.ReadOnly = True
        '
        'idtran
        '
        Me.idtran.DataPropertyName = "idtran"
        Me.idtran.HeaderText = "idtran"
        Me.idtran.Name = "idtran"
        Me.idtran.ReadOnly = True
        Me.idtran.Visible = False
        '
        'BindingNavigatorReplenishment
        '
        Me.BindingNavigatorReplenishment.AddNewItem = Nothing
        Me.BindingNavigatorReplenishment.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigatorReplenishment.DeleteItem = Nothing
        Me.BindingNavigatorReplenishment.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem})
        Me.BindingNavigatorReplenishment.Location = New System.Drawing.Point(459, 326)
        Me.BindingNavigatorReplenishment.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigatorReplenishment.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigatorReplenishment.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigatorReplenishment.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigatorReplenishment.Name = "BindingNavigatorReplenishment"
        Me.BindingNavigatorReplenishment.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigatorReplenishment.Size = New System.Drawing.Size(369, 20)
        Me.BindingNavigatorReplenishment.TabIndex = 10
        Me.BindingNavigatorReplenishment.Text = "BindingNavigatorReplenishment"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 17)
        Me.BindingNavigatorMoveFirstItem.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 17)
        Me.BindingNavigatorMovePreviousItem.Text = "Move previous"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 20)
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
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 17)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 20)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 17)
        Me.BindingNavigatorMoveNextItem.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 17)
        Me.BindingNavigatorMoveLastItem.Text = "Move last"
        '
        'BindingNavigatorPettyCash
        '
        Me.BindingNavigatorPettyCash.AddNewItem = Nothing
        Me.BindingNavigatorPettyCash.CountItem = Me.BindingNavigatorCountItem1
        Me.BindingNavigatorPettyCash.DeleteItem = Nothing
        Me.BindingNavigatorPettyCash.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem1, Me.BindingNavigatorMovePreviousItem1, Me.BindingNavigatorSeparator3, Me.BindingNavigatorPositionItem1, Me.BindingNavigatorCountItem1, Me.BindingNavigatorSeparator4, Me.BindingNavigatorMoveNextItem1, Me.BindingNavigatorMoveLastItem1})
        Me.BindingNavigatorPettyCash.Location = New System.Drawing.Point(0, 326)
        Me.BindingNavigatorPettyCash.MoveFirstItem = Me.BindingNavigatorMoveFirstItem1
        Me.BindingNavigatorPettyCash.MoveLastItem = Me.BindingNavigatorMoveLastItem1
        Me.BindingNavigatorPettyCash.MoveNextItem = Me.BindingNavigatorMoveNextItem1
        Me.BindingNavigatorPettyCash.MovePreviousItem = Me.BindingNavigatorMovePreviousItem1
        Me.BindingNavigatorPettyCash.Name = "BindingNavigatorPettyCash"
        Me.BindingNavigatorPettyCash.PositionItem = Me.BindingNavigatorPositionItem1
        Me.BindingNavigatorPettyCash.Size = New System.Drawing.Size(378, 20)
        Me.BindingNavigatorPettyCash.TabIndex = 11
        Me.BindingNavigatorPettyCash.Text = "BindingNavigatorPettyCash"
        '
        'BindingNavigatorMoveFirstItem1
        '
        Me.BindingNavigatorMoveFirstItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem1.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem1.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem1.Size = New System.Drawing.Size(23, 17)
        Me.BindingNavigatorMoveFirstItem1.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem1
        '
        Me.BindingNavigatorMovePreviousItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem1.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem1.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem1.Size = New System.Drawing.Size(23, 17)
        Me.BindingNavigatorMovePreviousItem1.Text = "Move previous"
        '
        'BindingNavigatorSeparator3
        '
        Me.BindingNavigatorSeparator3.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator3.Size = New System.Drawing.Size(6, 20)
        '
        'BindingNavigatorPositionItem1
        '
        Me.BindingNavigatorPositionItem1.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem1.AutoSize = False
        Me.BindingNavigatorPositionItem1.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem1.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem1.Text = "0"
        Me.BindingNavigatorPositionItem1.ToolTipText = "Current position"
        '
        'BindingNavigatorCountItem1
        '
        Me.BindingNavigatorCountItem1.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem1.Size = New System.Drawing.Size(35, 17)
        Me.BindingNavigatorCountItem1.Text = "of {0}"
        Me.BindingNavigatorCountItem1.ToolTipText = "Total number of items"
        '
        'BindingNavigatorSeparator4
        '
        Me.BindingNavigatorSeparator4.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator4.Size = New System.Drawing.Size(6, 20)
        '
        'BindingNavigatorMoveNextItem1
        '
        Me.BindingNavigatorMoveNextItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem1.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem1.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem1.Size = New System.Drawing.Size(23, 17)
        Me.BindingNavigatorMoveNextItem1.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem1
        '
        Me.BindingNavigatorMoveLastItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem1.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem1.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem1.Size = New System.Drawing.Size(23, 17)
        Me.BindingNavigatorMoveLastItem1.Text = "Move last"
        '
        'doc_num_selected
        '
        Me.doc_num_selected.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.doc_num_selected.DataPropertyName = "doc_num"
        Me.doc_num_selected.HeaderText = "Reference Number"
        Me.doc_num_selected.Name = "doc_num_selected"
        Me.doc_num_selected.ReadOnly = True
        '
        'doc_date_selected
        '
        Me.doc_date_selected.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.doc_date_selected.DataPropertyName = "doc_date"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.doc_date_selected.DefaultCellStyle = DataGridViewCellStyle3
        Me.doc_date_selected.HeaderText = "Date"
        Me.doc_date_selected.Name = "doc_date_selected"
        Me.doc_date_selected.ReadOnly = True
        '
        'total_amount_selected
        '
        Me.total_amount_selected.DataPropertyName = "total_amount"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "n2"
        Me.total_amount_selected.DefaultCellStyle = DataGridViewCellStyle4
        Me.total_amount_selected.HeaderText = "Total Amount"
        Me.total_amount_selected.Name = "total_amount_selected"
        Me.total_amount_selected.ReadOnly = True
        '
        'idtran_selected
        '
        Me.idtran_selected.DataPropertyName = "idtran"
        Me.idtran_selected.HeaderText = "idtran"
        Me.idtran_selected.Name = "idtran_selected"
        Me.idtran_selected.ReadOnly = True
        Me.idtran_selected.Visible = False
        '
        'idtran_pettycash
        '
        Me.idtran_pettycash.DataPropertyName = "idtran_pettycash"
        Me.idtran_pettycash.HeaderText = "idtran_pettycash"
        Me.idtran_pettycash.Name = "idtran_pettycash"
        Me.idtran_pettycash.ReadOnly = True
        Me.idtran_pettycash.Visible = False
        '
        'idpettycash
        '
        Me.idpettycash.DataPropertyName = "idpettycash"
        Me.idpettycash.HeaderText = "idpettycash"
        Me.idpettycash.Name = "idpettycash"
        Me.idpettycash.ReadOnly = True
        '
        'frmPettyCashFund_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 562)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmPettyCashFund"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Replenishment"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.DataGridViewPettyCashDocs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewForReplenishment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorReplenishment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorReplenishment.ResumeLayout(False)
        Me.BindingNavigatorReplenishment.PerformLayout()
        CType(Me.BindingNavigatorPettyCash, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorPettyCash.ResumeLayout(False)
        Me.BindingNavigatorPettyCash.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents DataGridViewPettyCashDocs As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridViewForReplenishment As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonGoRight As System.Windows.Forms.Button
    Friend WithEvents ButtonGoLeft As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelTotalAmount As System.Windows.Forms.Label
    Friend WithEvents TextBoxTotalAmount As System.Windows.Forms.TextBox
    Friend WithEvents doc_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtran As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BindingNavigatorReplenishment As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorPettyCash As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents doc_num_selected As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_date_selected As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_amount_selected As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtran_selected As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idtran_pettycash As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idpettycash As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
