<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccountRegister_Holdout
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAccountRegister_Holdout))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.btnClose = New System.Windows.Forms.Button
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.TextBoxSearch = New System.Windows.Forms.TextBox
        Me.ButtonAdd = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButtonDelete = New System.Windows.Forms.Button
        Me.CheckBoxMultiRowDelete = New System.Windows.Forms.CheckBox
        Me.ButtonActivate = New System.Windows.Forms.Button
        Me.ButtonSetHoldout = New System.Windows.Forms.Button
        Me.TextBoxHoldOutAmount = New System.Windows.Forms.TextBox
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonDelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonF1Help = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonHotKeys = New System.Windows.Forms.ToolStripButton
        Me.client_code = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.account_name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gl4_name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.doc_num = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.sched_payment = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.holdout = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.modepayment = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.closed1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.posted = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.date_created = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.doc_date = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idaccount_register = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idproject = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.iddoc_num = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idclient = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idusers = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idmodepayment = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.forwarded = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.last_update = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.forward_balance = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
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
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(988, 365)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 9
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 115.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 7, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSave, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxSearch, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonAdd, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonDelete, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBoxMultiRowDelete, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonActivate, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSetHoldout, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxHoldOutAmount, 6, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 270)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(982, 92)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.Location = New System.Drawing.Point(743, 44)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(114, 35)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSave.Location = New System.Drawing.Point(623, 44)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(114, 35)
        Me.ButtonSave.TabIndex = 1
        Me.ButtonSave.TabStop = False
        Me.ButtonSave.Text = "Save / CTRL+S"
        Me.ButtonSave.UseVisualStyleBackColor = True
        Me.ButtonSave.Visible = False
        '
        'TextBoxSearch
        '
        Me.TextBoxSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSearch.ForeColor = System.Drawing.Color.Black
        Me.TextBoxSearch.Location = New System.Drawing.Point(143, 44)
        Me.TextBoxSearch.Name = "TextBoxSearch"
        Me.TextBoxSearch.Size = New System.Drawing.Size(114, 29)
        Me.TextBoxSearch.TabIndex = 0
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonAdd.Location = New System.Drawing.Point(503, 44)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(114, 35)
        Me.ButtonAdd.TabIndex = 2
        Me.ButtonAdd.Text = "Add"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label1.Location = New System.Drawing.Point(93, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 41)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Search "
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonDelete.Location = New System.Drawing.Point(383, 44)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(114, 35)
        Me.ButtonDelete.TabIndex = 2
        Me.ButtonDelete.Text = "Delete"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'CheckBoxMultiRowDelete
        '
        Me.CheckBoxMultiRowDelete.AutoSize = True
        Me.CheckBoxMultiRowDelete.Location = New System.Drawing.Point(263, 44)
        Me.CheckBoxMultiRowDelete.Name = "CheckBoxMultiRowDelete"
        Me.CheckBoxMultiRowDelete.Size = New System.Drawing.Size(102, 17)
        Me.CheckBoxMultiRowDelete.TabIndex = 6
        Me.CheckBoxMultiRowDelete.TabStop = False
        Me.CheckBoxMultiRowDelete.Text = "Multi-row Delete"
        Me.CheckBoxMultiRowDelete.UseVisualStyleBackColor = True
        '
        'ButtonActivate
        '
        Me.ButtonActivate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonActivate.Location = New System.Drawing.Point(383, 3)
        Me.ButtonActivate.Name = "ButtonActivate"
        Me.ButtonActivate.Size = New System.Drawing.Size(114, 35)
        Me.ButtonActivate.TabIndex = 7
        Me.ButtonActivate.Text = "Activate"
        Me.ButtonActivate.UseVisualStyleBackColor = True
        '
        'ButtonSetHoldout
        '
        Me.ButtonSetHoldout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSetHoldout.Location = New System.Drawing.Point(503, 3)
        Me.ButtonSetHoldout.Name = "ButtonSetHoldout"
        Me.ButtonSetHoldout.Size = New System.Drawing.Size(114, 35)
        Me.ButtonSetHoldout.TabIndex = 8
        Me.ButtonSetHoldout.Text = "Set Hold-Out"
        Me.ButtonSetHoldout.UseVisualStyleBackColor = True
        '
        'TextBoxHoldOutAmount
        '
        Me.TextBoxHoldOutAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxHoldOutAmount.Location = New System.Drawing.Point(623, 3)
        Me.TextBoxHoldOutAmount.Name = "TextBoxHoldOutAmount"
        Me.TextBoxHoldOutAmount.Size = New System.Drawing.Size(114, 20)
        Me.TextBoxHoldOutAmount.TabIndex = 9
        Me.TextBoxHoldOutAmount.Text = "0.00"
        Me.TextBoxHoldOutAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.LabelTitle.Size = New System.Drawing.Size(988, 35)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Account Register"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.client_code, Me.account_name, Me.gl4_name, Me.doc_num, Me.sched_payment, Me.holdout, Me.modepayment, Me.closed1, Me.posted, Me.date_created, Me.doc_date, Me.idaccount_register, Me.idproject, Me.iddoc_num, Me.idgl4, Me.idclient, Me.idusers, Me.idmodepayment, Me.forwarded, Me.last_update, Me.forward_balance})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 35)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.Size = New System.Drawing.Size(988, 202)
        Me.DataGridView1.StandardTab = True
        Me.DataGridView1.TabIndex = 0
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.AutoSize = False
        Me.BindingNavigator1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigator1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator2, Me.ToolStripButtonDelete, Me.ToolStripButtonF1Help, Me.ToolStripButtonHotKeys})
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 237)
        Me.BindingNavigator1.MoveFirstItem = Nothing
        Me.BindingNavigator1.MoveLastItem = Nothing
        Me.BindingNavigator1.MoveNextItem = Nothing
        Me.BindingNavigator1.MovePreviousItem = Nothing
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator1.Size = New System.Drawing.Size(988, 30)
        Me.BindingNavigator1.TabIndex = 8
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 27)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 30)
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
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 30)
        '
        'ToolStripButtonDelete
        '
        Me.ToolStripButtonDelete.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonDelete.Image = CType(resources.GetObject("ToolStripButtonDelete.Image"), System.Drawing.Image)
        Me.ToolStripButtonDelete.Name = "ToolStripButtonDelete"
        Me.ToolStripButtonDelete.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonDelete.Size = New System.Drawing.Size(23, 27)
        Me.ToolStripButtonDelete.Text = "Delete"
        Me.ToolStripButtonDelete.Visible = False
        '
        'ToolStripButtonF1Help
        '
        Me.ToolStripButtonF1Help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonF1Help.Image = CType(resources.GetObject("ToolStripButtonF1Help.Image"), System.Drawing.Image)
        Me.ToolStripButtonF1Help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonF1Help.Name = "ToolStripButtonF1Help"
        Me.ToolStripButtonF1Help.Size = New System.Drawing.Size(53, 27)
        Me.ToolStripButtonF1Help.Text = "F1-Help"
        Me.ToolStripButtonF1Help.Visible = False
        '
        'ToolStripButtonHotKeys
        '
        Me.ToolStripButtonHotKeys.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonHotKeys.Image = CType(resources.GetObject("ToolStripButtonHotKeys.Image"), System.Drawing.Image)
        Me.ToolStripButtonHotKeys.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonHotKeys.Name = "ToolStripButtonHotKeys"
        Me.ToolStripButtonHotKeys.Size = New System.Drawing.Size(60, 27)
        Me.ToolStripButtonHotKeys.Text = "Hot-Keys"
        Me.ToolStripButtonHotKeys.Visible = False
        '
        'client_code
        '
        Me.client_code.DataPropertyName = "client_code"
        Me.client_code.HeaderText = "Code"
        Me.client_code.Name = "client_code"
        Me.client_code.ReadOnly = True
        '
        'account_name
        '
        Me.account_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.account_name.DataPropertyName = "account_name"
        Me.account_name.HeaderText = "Name"
        Me.account_name.Name = "account_name"
        Me.account_name.ReadOnly = True
        '
        'gl4_name
        '
        Me.gl4_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gl4_name.DataPropertyName = "gl4_name"
        Me.gl4_name.HeaderText = "Account"
        Me.gl4_name.Name = "gl4_name"
        Me.gl4_name.ReadOnly = True
        Me.gl4_name.Width = 72
        '
        'doc_num
        '
        Me.doc_num.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.doc_num.DataPropertyName = "doc_num"
        Me.doc_num.HeaderText = "Reference"
        Me.doc_num.Name = "doc_num"
        Me.doc_num.ReadOnly = True
        Me.doc_num.Width = 82
        '
        'sched_payment
        '
        Me.sched_payment.DataPropertyName = "sched_payment"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        Me.sched_payment.DefaultCellStyle = DataGridViewCellStyle2
        Me.sched_payment.HeaderText = "Schedule"
        Me.sched_payment.Name = "sched_payment"
        '
        'holdout
        '
        Me.holdout.DataPropertyName = "holdout"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        Me.holdout.DefaultCellStyle = DataGridViewCellStyle8
        Me.holdout.HeaderText = "Hold-out"
        Me.holdout.Name = "holdout"
        Me.holdout.ReadOnly = True
        '
        'modepayment
        '
        Me.modepayment.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.modepayment.DataPropertyName = "modepayment"
        Me.modepayment.HeaderText = "Mode"
        Me.modepayment.Name = "modepayment"
        Me.modepayment.ReadOnly = True
        Me.modepayment.Width = 59
        '
        'closed1
        '
        Me.closed1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.closed1.DataPropertyName = "closed"
        Me.closed1.HeaderText = "Closed"
        Me.closed1.Name = "closed1"
        Me.closed1.ReadOnly = True
        Me.closed1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.closed1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.closed1.Width = 64
        '
        'posted
        '
        Me.posted.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.posted.DataPropertyName = "posted"
        Me.posted.HeaderText = "Posted"
        Me.posted.Name = "posted"
        Me.posted.ReadOnly = True
        Me.posted.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.posted.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.posted.Width = 65
        '
        'date_created
        '
        Me.date_created.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.date_created.DataPropertyName = "date_created"
        DataGridViewCellStyle6.Format = "g"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.date_created.DefaultCellStyle = DataGridViewCellStyle6
        Me.date_created.HeaderText = "Date Created"
        Me.date_created.Name = "date_created"
        Me.date_created.ReadOnly = True
        Me.date_created.Width = 95
        '
        'doc_date
        '
        Me.doc_date.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.doc_date.DataPropertyName = "doc_date"
        Me.doc_date.HeaderText = "Date"
        Me.doc_date.Name = "doc_date"
        Me.doc_date.ReadOnly = True
        Me.doc_date.Visible = False
        Me.doc_date.Width = 55
        '
        'idaccount_register
        '
        Me.idaccount_register.DataPropertyName = "idaccount_register"
        Me.idaccount_register.HeaderText = "idaccount_register"
        Me.idaccount_register.Name = "idaccount_register"
        Me.idaccount_register.Visible = False
        '
        'idproject
        '
        Me.idproject.DataPropertyName = "idproject"
        Me.idproject.HeaderText = "idproject"
        Me.idproject.Name = "idproject"
        Me.idproject.Visible = False
        '
        'iddoc_num
        '
        Me.iddoc_num.DataPropertyName = "iddoc_num"
        Me.iddoc_num.HeaderText = "iddoc_num"
        Me.iddoc_num.Name = "iddoc_num"
        Me.iddoc_num.Visible = False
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
        'idusers
        '
        Me.idusers.DataPropertyName = "idusers"
        Me.idusers.HeaderText = "idusers"
        Me.idusers.Name = "idusers"
        Me.idusers.Visible = False
        '
        'idmodepayment
        '
        Me.idmodepayment.DataPropertyName = "idmodepayment"
        Me.idmodepayment.HeaderText = "idmodepayment"
        Me.idmodepayment.Name = "idmodepayment"
        Me.idmodepayment.Visible = False
        '
        'forwarded
        '
        Me.forwarded.DataPropertyName = "forwarded"
        Me.forwarded.HeaderText = "forwarded"
        Me.forwarded.Name = "forwarded"
        Me.forwarded.Visible = False
        '
        'last_update
        '
        Me.last_update.DataPropertyName = "last_update"
        Me.last_update.HeaderText = "last_update"
        Me.last_update.Name = "last_update"
        Me.last_update.Visible = False
        '
        'forward_balance
        '
        Me.forward_balance.DataPropertyName = "forward_balance"
        Me.forward_balance.HeaderText = "forward_balance"
        Me.forward_balance.Name = "forward_balance"
        Me.forward_balance.Visible = False
        '
        'frmAccountRegister_Holdout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(994, 371)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "frmAccountRegister_Holdout"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Account Register - Holdout"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ToolStripButtonDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents TextBoxSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ToolStripButtonF1Help As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonHotKeys As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents CheckBoxMultiRowDelete As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonActivate As System.Windows.Forms.Button
    Friend WithEvents ButtonSetHoldout As System.Windows.Forms.Button
    Friend WithEvents TextBoxHoldOutAmount As System.Windows.Forms.TextBox
    Friend WithEvents client_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sched_payment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents holdout As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents modepayment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents closed1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents posted As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents date_created As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idaccount_register As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idproject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iddoc_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idclient As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idusers As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idmodepayment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents forwarded As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents last_update As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents forward_balance As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
