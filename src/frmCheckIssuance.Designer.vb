<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckIssuance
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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckIssuance))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.btnClose = New System.Windows.Forms.Button
        Me.ButtonAddCheck = New System.Windows.Forms.Button
        Me.TextBoxStartingNumber = New System.Windows.Forms.TextBox
        Me.TextBoxNumberItems = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ButtonDelete = New System.Windows.Forms.Button
        Me.ButtonTagUsed = New System.Windows.Forms.Button
        Me.CheckBoxPreceedingZeroes = New System.Windows.Forms.CheckBox
        Me.NumericUpDownDigits = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButtonAddZeroes = New System.Windows.Forms.Button
        Me.ButtonTagAsBatch = New System.Windows.Forms.Button
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.DataGridViewBankOur = New System.Windows.Forms.DataGridView
        Me.idbank_our = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bankname = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gl4_code = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.closed1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.date_entered = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.date_closed = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idusers = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BindingNavigatorBankOur = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabelBank = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonAddBank = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonRemoveBank = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonSearchBank = New System.Windows.Forms.ToolStripButton
        Me.ToolStripTextBoxSearchBank = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorCheck = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabelCheckNumber = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonSearchCheck = New System.Windows.Forms.ToolStripButton
        Me.ToolStripTextBoxSearchCheck = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorMoveFirstItem1 = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMovePreviousItem1 = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem1 = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorMoveNextItem1 = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveLastItem1 = New System.Windows.Forms.ToolStripButton
        Me.DataGridViewCheck = New System.Windows.Forms.DataGridView
        Me.check_num = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.used = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.batch = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.doc_num = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.check_date = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.payee = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.check_amount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cancelled = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.idproject = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idbank_our1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idcheck_num = New System.Windows.Forms.DataGridViewTextBoxColumn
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
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.NumericUpDownDigits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewBankOur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigatorBankOur, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorBankOur.SuspendLayout()
        CType(Me.BindingNavigatorCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorCheck.SuspendLayout()
        CType(Me.DataGridViewCheck, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewBankOur, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigatorBankOur, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigatorCheck, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewCheck, 0, 8)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 11
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 47.36842!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 52.63158!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 3.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(840, 590)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 10
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 8, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonAddCheck, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxStartingNumber, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxNumberItems, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonDelete, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonTagUsed, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBoxPreceedingZeroes, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.NumericUpDownDigits, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonAddZeroes, 5, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonTagAsBatch, 1, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 450)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(840, 140)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(742, 23)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonAddCheck
        '
        Me.ButtonAddCheck.Location = New System.Drawing.Point(560, 23)
        Me.ButtonAddCheck.Name = "ButtonAddCheck"
        Me.ButtonAddCheck.Size = New System.Drawing.Size(75, 35)
        Me.ButtonAddCheck.TabIndex = 2
        Me.ButtonAddCheck.TabStop = False
        Me.ButtonAddCheck.Text = "Add Check"
        Me.ButtonAddCheck.UseVisualStyleBackColor = True
        '
        'TextBoxStartingNumber
        '
        Me.TextBoxStartingNumber.Location = New System.Drawing.Point(336, 23)
        Me.TextBoxStartingNumber.MaxLength = 16
        Me.TextBoxStartingNumber.Name = "TextBoxStartingNumber"
        Me.TextBoxStartingNumber.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxStartingNumber.TabIndex = 2
        Me.TextBoxStartingNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxNumberItems
        '
        Me.TextBoxNumberItems.Location = New System.Drawing.Point(454, 23)
        Me.TextBoxNumberItems.MaxLength = 4
        Me.TextBoxNumberItems.Name = "TextBoxNumberItems"
        Me.TextBoxNumberItems.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxNumberItems.TabIndex = 3
        Me.TextBoxNumberItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(454, 5)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 15)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Number of Checks"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(336, 5)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Starting Number"
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Location = New System.Drawing.Point(641, 23)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDelete.TabIndex = 7
        Me.ButtonDelete.TabStop = False
        Me.ButtonDelete.Text = "Delete"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'ButtonTagUsed
        '
        Me.ButtonTagUsed.Location = New System.Drawing.Point(207, 23)
        Me.ButtonTagUsed.Name = "ButtonTagUsed"
        Me.ButtonTagUsed.Size = New System.Drawing.Size(93, 23)
        Me.ButtonTagUsed.TabIndex = 8
        Me.ButtonTagUsed.Text = "Tag as Used"
        Me.ButtonTagUsed.UseVisualStyleBackColor = True
        Me.ButtonTagUsed.Visible = False
        '
        'CheckBoxPreceedingZeroes
        '
        Me.CheckBoxPreceedingZeroes.AutoSize = True
        Me.CheckBoxPreceedingZeroes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBoxPreceedingZeroes.Location = New System.Drawing.Point(336, 93)
        Me.CheckBoxPreceedingZeroes.Name = "CheckBoxPreceedingZeroes"
        Me.CheckBoxPreceedingZeroes.Size = New System.Drawing.Size(112, 17)
        Me.CheckBoxPreceedingZeroes.TabIndex = 9
        Me.CheckBoxPreceedingZeroes.Text = "Preceeding zeroes"
        Me.CheckBoxPreceedingZeroes.UseVisualStyleBackColor = True
        '
        'NumericUpDownDigits
        '
        Me.NumericUpDownDigits.Location = New System.Drawing.Point(454, 93)
        Me.NumericUpDownDigits.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.NumericUpDownDigits.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownDigits.Name = "NumericUpDownDigits"
        Me.NumericUpDownDigits.Size = New System.Drawing.Size(90, 20)
        Me.NumericUpDownDigits.TabIndex = 10
        Me.NumericUpDownDigits.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(454, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "How many digits?"
        '
        'ButtonAddZeroes
        '
        Me.ButtonAddZeroes.Location = New System.Drawing.Point(560, 93)
        Me.ButtonAddZeroes.Name = "ButtonAddZeroes"
        Me.ButtonAddZeroes.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAddZeroes.TabIndex = 12
        Me.ButtonAddZeroes.Text = "Add Zeroes"
        Me.ButtonAddZeroes.UseVisualStyleBackColor = True
        '
        'ButtonTagAsBatch
        '
        Me.ButtonTagAsBatch.Location = New System.Drawing.Point(207, 64)
        Me.ButtonTagAsBatch.Name = "ButtonTagAsBatch"
        Me.ButtonTagAsBatch.Size = New System.Drawing.Size(93, 23)
        Me.ButtonTagAsBatch.TabIndex = 13
        Me.ButtonTagAsBatch.Text = "Tag as Batch"
        Me.ButtonTagAsBatch.UseVisualStyleBackColor = True
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.DimGray
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(840, 30)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Check Issuance"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DataGridViewBankOur
        '
        Me.DataGridViewBankOur.AllowUserToAddRows = False
        Me.DataGridViewBankOur.AllowUserToDeleteRows = False
        Me.DataGridViewBankOur.AllowUserToResizeColumns = False
        Me.DataGridViewBankOur.AllowUserToResizeRows = False
        Me.DataGridViewBankOur.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewBankOur.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewBankOur.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBankOur.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idbank_our, Me.bankname, Me.gl4_code, Me.closed1, Me.date_entered, Me.date_closed, Me.idusers, Me.idgl4})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewBankOur.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewBankOur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewBankOur.Location = New System.Drawing.Point(3, 64)
        Me.DataGridViewBankOur.Name = "DataGridViewBankOur"
        Me.DataGridViewBankOur.ReadOnly = True
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewBankOur.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewBankOur.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewBankOur.Size = New System.Drawing.Size(834, 162)
        Me.DataGridViewBankOur.StandardTab = True
        Me.DataGridViewBankOur.TabIndex = 0
        '
        'idbank_our
        '
        Me.idbank_our.DataPropertyName = "idbank_our"
        Me.idbank_our.HeaderText = "idbank_our"
        Me.idbank_our.Name = "idbank_our"
        Me.idbank_our.ReadOnly = True
        Me.idbank_our.Visible = False
        '
        'bankname
        '
        Me.bankname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.bankname.DataPropertyName = "bankname"
        Me.bankname.HeaderText = "Bank Name"
        Me.bankname.Name = "bankname"
        Me.bankname.ReadOnly = True
        Me.bankname.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'gl4_code
        '
        Me.gl4_code.DataPropertyName = "gl4_code"
        Me.gl4_code.HeaderText = "Code"
        Me.gl4_code.Name = "gl4_code"
        Me.gl4_code.ReadOnly = True
        Me.gl4_code.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'closed1
        '
        Me.closed1.DataPropertyName = "closed"
        Me.closed1.HeaderText = "Closed"
        Me.closed1.Name = "closed1"
        Me.closed1.ReadOnly = True
        Me.closed1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'date_entered
        '
        Me.date_entered.DataPropertyName = "date_entered"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "d"
        Me.date_entered.DefaultCellStyle = DataGridViewCellStyle7
        Me.date_entered.HeaderText = "Date Entered"
        Me.date_entered.Name = "date_entered"
        Me.date_entered.ReadOnly = True
        Me.date_entered.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.date_entered.Visible = False
        '
        'date_closed
        '
        Me.date_closed.DataPropertyName = "date_closed"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "d"
        Me.date_closed.DefaultCellStyle = DataGridViewCellStyle8
        Me.date_closed.HeaderText = "Date Closed"
        Me.date_closed.Name = "date_closed"
        Me.date_closed.ReadOnly = True
        Me.date_closed.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.date_closed.Visible = False
        '
        'idusers
        '
        Me.idusers.DataPropertyName = "idusers"
        Me.idusers.HeaderText = "idusers"
        Me.idusers.Name = "idusers"
        Me.idusers.ReadOnly = True
        Me.idusers.Visible = False
        '
        'idgl4
        '
        Me.idgl4.DataPropertyName = "idgl4"
        Me.idgl4.HeaderText = "idgl4"
        Me.idgl4.Name = "idgl4"
        Me.idgl4.ReadOnly = True
        Me.idgl4.Visible = False
        '
        'BindingNavigatorBankOur
        '
        Me.BindingNavigatorBankOur.AddNewItem = Nothing
        Me.BindingNavigatorBankOur.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorBankOur.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigatorBankOur.DeleteItem = Nothing
        Me.BindingNavigatorBankOur.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabelBank, Me.BindingNavigatorSeparator2, Me.ToolStripButtonAddBank, Me.ToolStripSeparator1, Me.ToolStripButtonRemoveBank, Me.ToolStripSeparator3, Me.ToolStripButtonSearchBank, Me.ToolStripTextBoxSearchBank, Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem})
        Me.BindingNavigatorBankOur.Location = New System.Drawing.Point(0, 33)
        Me.BindingNavigatorBankOur.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigatorBankOur.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigatorBankOur.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigatorBankOur.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigatorBankOur.Name = "BindingNavigatorBankOur"
        Me.BindingNavigatorBankOur.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigatorBankOur.Size = New System.Drawing.Size(840, 25)
        Me.BindingNavigatorBankOur.TabIndex = 8
        Me.BindingNavigatorBankOur.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'ToolStripLabelBank
        '
        Me.ToolStripLabelBank.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabelBank.ForeColor = System.Drawing.Color.SteelBlue
        Me.ToolStripLabelBank.Name = "ToolStripLabelBank"
        Me.ToolStripLabelBank.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.ToolStripLabelBank.Size = New System.Drawing.Size(55, 22)
        Me.ToolStripLabelBank.Text = "Bank"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonAddBank
        '
        Me.ToolStripButtonAddBank.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAddBank.Image = CType(resources.GetObject("ToolStripButtonAddBank.Image"), System.Drawing.Image)
        Me.ToolStripButtonAddBank.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddBank.Name = "ToolStripButtonAddBank"
        Me.ToolStripButtonAddBank.Size = New System.Drawing.Size(62, 22)
        Me.ToolStripButtonAddBank.Text = "Add Bank"
        Me.ToolStripButtonAddBank.ToolTipText = "Select a Bank from GL"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonRemoveBank
        '
        Me.ToolStripButtonRemoveBank.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonRemoveBank.Image = CType(resources.GetObject("ToolStripButtonRemoveBank.Image"), System.Drawing.Image)
        Me.ToolStripButtonRemoveBank.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonRemoveBank.Name = "ToolStripButtonRemoveBank"
        Me.ToolStripButtonRemoveBank.Size = New System.Drawing.Size(83, 22)
        Me.ToolStripButtonRemoveBank.Text = "Remove Bank"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonSearchBank
        '
        Me.ToolStripButtonSearchBank.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonSearchBank.Image = CType(resources.GetObject("ToolStripButtonSearchBank.Image"), System.Drawing.Image)
        Me.ToolStripButtonSearchBank.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSearchBank.Name = "ToolStripButtonSearchBank"
        Me.ToolStripButtonSearchBank.Size = New System.Drawing.Size(75, 22)
        Me.ToolStripButtonSearchBank.Text = "Search Bank"
        '
        'ToolStripTextBoxSearchBank
        '
        Me.ToolStripTextBoxSearchBank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolStripTextBoxSearchBank.Name = "ToolStripTextBoxSearchBank"
        Me.ToolStripTextBoxSearchBank.Size = New System.Drawing.Size(150, 25)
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
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 21)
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
        'BindingNavigatorCheck
        '
        Me.BindingNavigatorCheck.AddNewItem = Nothing
        Me.BindingNavigatorCheck.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorCheck.CountItem = Me.BindingNavigatorCountItem1
        Me.BindingNavigatorCheck.DeleteItem = Nothing
        Me.BindingNavigatorCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigatorCheck.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabelCheckNumber, Me.BindingNavigatorSeparator5, Me.ToolStripProgressBar1, Me.ToolStripSeparator4, Me.ToolStripButtonSearchCheck, Me.ToolStripTextBoxSearchCheck, Me.BindingNavigatorMoveFirstItem1, Me.BindingNavigatorMovePreviousItem1, Me.BindingNavigatorSeparator3, Me.BindingNavigatorPositionItem1, Me.BindingNavigatorCountItem1, Me.BindingNavigatorSeparator4, Me.BindingNavigatorMoveNextItem1, Me.BindingNavigatorMoveLastItem1})
        Me.BindingNavigatorCheck.Location = New System.Drawing.Point(0, 232)
        Me.BindingNavigatorCheck.MoveFirstItem = Me.BindingNavigatorMoveFirstItem1
        Me.BindingNavigatorCheck.MoveLastItem = Me.BindingNavigatorMoveLastItem1
        Me.BindingNavigatorCheck.MoveNextItem = Me.BindingNavigatorMoveNextItem1
        Me.BindingNavigatorCheck.MovePreviousItem = Me.BindingNavigatorMovePreviousItem1
        Me.BindingNavigatorCheck.Name = "BindingNavigatorCheck"
        Me.BindingNavigatorCheck.PositionItem = Me.BindingNavigatorPositionItem1
        Me.BindingNavigatorCheck.Size = New System.Drawing.Size(840, 25)
        Me.BindingNavigatorCheck.TabIndex = 9
        Me.BindingNavigatorCheck.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem1
        '
        Me.BindingNavigatorCountItem1.Name = "BindingNavigatorCountItem1"
        Me.BindingNavigatorCountItem1.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem1.Text = "of {0}"
        Me.BindingNavigatorCountItem1.ToolTipText = "Total number of items"
        '
        'ToolStripLabelCheckNumber
        '
        Me.ToolStripLabelCheckNumber.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabelCheckNumber.ForeColor = System.Drawing.Color.SteelBlue
        Me.ToolStripLabelCheckNumber.Name = "ToolStripLabelCheckNumber"
        Me.ToolStripLabelCheckNumber.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.ToolStripLabelCheckNumber.Size = New System.Drawing.Size(110, 22)
        Me.ToolStripLabelCheckNumber.Text = "Check Number"
        '
        'BindingNavigatorSeparator5
        '
        Me.BindingNavigatorSeparator5.Name = "BindingNavigatorSeparator5"
        Me.BindingNavigatorSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.AutoSize = False
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(200, 10)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonSearchCheck
        '
        Me.ToolStripButtonSearchCheck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonSearchCheck.Image = CType(resources.GetObject("ToolStripButtonSearchCheck.Image"), System.Drawing.Image)
        Me.ToolStripButtonSearchCheck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSearchCheck.Name = "ToolStripButtonSearchCheck"
        Me.ToolStripButtonSearchCheck.Size = New System.Drawing.Size(82, 22)
        Me.ToolStripButtonSearchCheck.Text = "Search Check"
        '
        'ToolStripTextBoxSearchCheck
        '
        Me.ToolStripTextBoxSearchCheck.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToolStripTextBoxSearchCheck.Name = "ToolStripTextBoxSearchCheck"
        Me.ToolStripTextBoxSearchCheck.Size = New System.Drawing.Size(100, 25)
        '
        'BindingNavigatorMoveFirstItem1
        '
        Me.BindingNavigatorMoveFirstItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem1.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem1.Name = "BindingNavigatorMoveFirstItem1"
        Me.BindingNavigatorMoveFirstItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem1.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem1.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem1
        '
        Me.BindingNavigatorMovePreviousItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem1.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem1.Name = "BindingNavigatorMovePreviousItem1"
        Me.BindingNavigatorMovePreviousItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem1.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem1.Text = "Move previous"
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
        Me.BindingNavigatorPositionItem1.Size = New System.Drawing.Size(50, 21)
        Me.BindingNavigatorPositionItem1.Text = "0"
        Me.BindingNavigatorPositionItem1.ToolTipText = "Current position"
        '
        'BindingNavigatorSeparator4
        '
        Me.BindingNavigatorSeparator4.Name = "BindingNavigatorSeparator4"
        Me.BindingNavigatorSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem1
        '
        Me.BindingNavigatorMoveNextItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem1.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem1.Name = "BindingNavigatorMoveNextItem1"
        Me.BindingNavigatorMoveNextItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem1.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem1.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem1
        '
        Me.BindingNavigatorMoveLastItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem1.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem1.Name = "BindingNavigatorMoveLastItem1"
        Me.BindingNavigatorMoveLastItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem1.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem1.Text = "Move last"
        '
        'DataGridViewCheck
        '
        Me.DataGridViewCheck.AllowUserToAddRows = False
        Me.DataGridViewCheck.AllowUserToDeleteRows = False
        Me.DataGridViewCheck.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheck.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewCheck.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewCheck.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.check_num, Me.used, Me.batch, Me.doc_num, Me.check_date, Me.payee, Me.check_amount, Me.cancelled, Me.idproject, Me.idbank_our1, Me.idcheck_num})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewCheck.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewCheck.Location = New System.Drawing.Point(0, 260)
        Me.DataGridViewCheck.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewCheck.Name = "DataGridViewCheck"
        Me.DataGridViewCheck.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheck.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewCheck.Size = New System.Drawing.Size(840, 187)
        Me.DataGridViewCheck.StandardTab = True
        Me.DataGridViewCheck.TabIndex = 1
        '
        'check_num
        '
        Me.check_num.DataPropertyName = "check_num"
        Me.check_num.HeaderText = "Check Number"
        Me.check_num.Name = "check_num"
        Me.check_num.ReadOnly = True
        Me.check_num.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.check_num.Width = 120
        '
        'used
        '
        Me.used.DataPropertyName = "used"
        Me.used.HeaderText = "Used"
        Me.used.Name = "used"
        Me.used.ReadOnly = True
        Me.used.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.used.Visible = False
        Me.used.Width = 70
        '
        'batch
        '
        Me.batch.DataPropertyName = "batch"
        Me.batch.HeaderText = "Batch"
        Me.batch.Name = "batch"
        Me.batch.ReadOnly = True
        Me.batch.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.batch.Width = 70
        '
        'doc_num
        '
        Me.doc_num.DataPropertyName = "doc_num"
        Me.doc_num.HeaderText = "CV Number"
        Me.doc_num.Name = "doc_num"
        Me.doc_num.ReadOnly = True
        '
        'check_date
        '
        Me.check_date.DataPropertyName = "check_date"
        Me.check_date.HeaderText = "Check Date"
        Me.check_date.Name = "check_date"
        Me.check_date.ReadOnly = True
        '
        'payee
        '
        Me.payee.DataPropertyName = "payee"
        Me.payee.HeaderText = "Payee"
        Me.payee.Name = "payee"
        Me.payee.ReadOnly = True
        Me.payee.Width = 140
        '
        'check_amount
        '
        Me.check_amount.DataPropertyName = "check_amount"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "n2"
        Me.check_amount.DefaultCellStyle = DataGridViewCellStyle6
        Me.check_amount.HeaderText = "Check Amount"
        Me.check_amount.Name = "check_amount"
        Me.check_amount.ReadOnly = True
        '
        'cancelled
        '
        Me.cancelled.DataPropertyName = "cancelled"
        Me.cancelled.HeaderText = "Cancel"
        Me.cancelled.Name = "cancelled"
        Me.cancelled.ReadOnly = True
        Me.cancelled.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cancelled.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.cancelled.Width = 50
        '
        'idproject
        '
        Me.idproject.DataPropertyName = "idproject"
        Me.idproject.HeaderText = "idproject"
        Me.idproject.Name = "idproject"
        Me.idproject.ReadOnly = True
        Me.idproject.Visible = False
        '
        'idbank_our1
        '
        Me.idbank_our1.DataPropertyName = "idbank_our"
        Me.idbank_our1.HeaderText = "idbank_our"
        Me.idbank_our1.Name = "idbank_our1"
        Me.idbank_our1.ReadOnly = True
        Me.idbank_our1.Visible = False
        '
        'idcheck_num
        '
        Me.idcheck_num.DataPropertyName = "idcheck_num"
        Me.idcheck_num.HeaderText = "idcheck_num"
        Me.idcheck_num.Name = "idcheck_num"
        Me.idcheck_num.ReadOnly = True
        Me.idcheck_num.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "idbank_our"
        Me.DataGridViewTextBoxColumn1.HeaderText = "idbank_our"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "bankname"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Bank Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "gl4_code"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "date_entered"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "d"
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn4.HeaderText = "Date Entered"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "date_closed"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "d"
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn5.HeaderText = "Date Closed"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Visible = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "idusers"
        Me.DataGridViewTextBoxColumn6.HeaderText = "idusers"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "idgl4"
        Me.DataGridViewTextBoxColumn7.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "check_num"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Check Number"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "idproject"
        Me.DataGridViewTextBoxColumn9.HeaderText = "idproject"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Visible = False
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "idbank_our"
        Me.DataGridViewTextBoxColumn10.HeaderText = "idbank_our"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "idcheck_num"
        Me.DataGridViewTextBoxColumn11.HeaderText = "idcheck_num"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Visible = False
        Me.DataGridViewTextBoxColumn11.Width = 140
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "idbank_our"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "n2"
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn12.HeaderText = "idbank_our"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Visible = False
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "idcheck_num"
        Me.DataGridViewTextBoxColumn13.HeaderText = "idcheck_num"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Visible = False
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "idbank_our"
        Me.DataGridViewTextBoxColumn14.HeaderText = "idbank_our"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Visible = False
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "idcheck_num"
        Me.DataGridViewTextBoxColumn15.HeaderText = "idcheck_num"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Visible = False
        '
        'frmCheckIssuance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(850, 600)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmCheckIssuance"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Check Issuance"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.NumericUpDownDigits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewBankOur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorBankOur, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorBankOur.ResumeLayout(False)
        Me.BindingNavigatorBankOur.PerformLayout()
        CType(Me.BindingNavigatorCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorCheck.ResumeLayout(False)
        Me.BindingNavigatorCheck.PerformLayout()
        CType(Me.DataGridViewCheck, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents DataGridViewBankOur As System.Windows.Forms.DataGridView
    Friend WithEvents BindingNavigatorBankOur As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonAddBank As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabelBank As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorCheck As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabelCheckNumber As System.Windows.Forms.ToolStripLabel
    Friend WithEvents DataGridViewCheck As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonAddCheck As System.Windows.Forms.Button
    Friend WithEvents TextBoxStartingNumber As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxNumberItems As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents ToolStripButtonSearchBank As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripTextBoxSearchBank As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripButtonSearchCheck As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripTextBoxSearchCheck As System.Windows.Forms.ToolStripTextBox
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
    Friend WithEvents ButtonTagUsed As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonRemoveBank As System.Windows.Forms.ToolStripButton
    Friend WithEvents CheckBoxPreceedingZeroes As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDownDigits As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonAddZeroes As System.Windows.Forms.Button
    Friend WithEvents ButtonTagAsBatch As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idbank_our As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bankname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents closed1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents date_entered As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents date_closed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idusers As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents used As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents batch As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents doc_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents payee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cancelled As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents idproject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idbank_our1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idcheck_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
