Partial Class frmGRFSetup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxProject1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBoxGRF1 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxGRF2 = New System.Windows.Forms.ComboBox()
        Me.ButtonGRFClear1 = New System.Windows.Forms.Button()
        Me.ButtonNetClear1 = New System.Windows.Forms.Button()
        Me.ComboBoxNet1 = New System.Windows.Forms.ComboBox()
        Me.TextBoxProject2 = New System.Windows.Forms.TextBox()
        Me.TextBoxProject3 = New System.Windows.Forms.TextBox()
        Me.TextBoxProject4 = New System.Windows.Forms.TextBox()
        Me.TextBoxProject5 = New System.Windows.Forms.TextBox()
        Me.TextBoxProject6 = New System.Windows.Forms.TextBox()
        Me.TextBoxProject7 = New System.Windows.Forms.TextBox()
        Me.TextBoxProject10 = New System.Windows.Forms.TextBox()
        Me.TextBoxProject8 = New System.Windows.Forms.TextBox()
        Me.TextBoxProject9 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBoxGRF3 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxGRF4 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxGRF5 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxGRF6 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxGRF7 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxGRF8 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxGRF9 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxGRF10 = New System.Windows.Forms.ComboBox()
        Me.ButtonGRFClear2 = New System.Windows.Forms.Button()
        Me.ButtonGRFClear3 = New System.Windows.Forms.Button()
        Me.ButtonGRFClear4 = New System.Windows.Forms.Button()
        Me.ButtonGRFClear5 = New System.Windows.Forms.Button()
        Me.ButtonGRFClear6 = New System.Windows.Forms.Button()
        Me.ButtonGRFClear7 = New System.Windows.Forms.Button()
        Me.ButtonGRFClear8 = New System.Windows.Forms.Button()
        Me.ButtonGRFClear9 = New System.Windows.Forms.Button()
        Me.ButtonGRFClear10 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboBoxNet2 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxNet3 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxNet4 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxNet5 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxNet6 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxNet7 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxNet8 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxNet9 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxNet10 = New System.Windows.Forms.ComboBox()
        Me.ButtonNetClear2 = New System.Windows.Forms.Button()
        Me.ButtonNetClear3 = New System.Windows.Forms.Button()
        Me.ButtonNetClear4 = New System.Windows.Forms.Button()
        Me.ButtonNetClear5 = New System.Windows.Forms.Button()
        Me.ButtonNetClear6 = New System.Windows.Forms.Button()
        Me.ButtonNetClear7 = New System.Windows.Forms.Button()
        Me.ButtonNetClear8 = New System.Windows.Forms.Button()
        Me.ButtonNetClear9 = New System.Windows.Forms.Button()
        Me.ButtonNetClear10 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.StatusStrip1, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(884, 427)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 407)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(884, 20)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(39, 15)
        Me.ToolStripStatusLabel1.Text = "Status"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 2, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 366)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(884, 41)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(761, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 35)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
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
        Me.LabelTitle.Size = New System.Drawing.Size(884, 35)
        Me.LabelTitle.TabIndex = 5
        Me.LabelTitle.Text = "GRF Setup"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 9
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxProject1, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 6, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 5, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 7, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxGRF1, 4, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxGRF2, 4, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonGRFClear1, 5, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonNetClear1, 7, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxNet1, 6, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxProject2, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxProject3, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxProject4, 2, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxProject5, 2, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxProject6, 2, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxProject7, 2, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxProject10, 2, 11)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxProject8, 2, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxProject9, 2, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxGRF3, 4, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxGRF4, 4, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxGRF5, 4, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxGRF6, 4, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxGRF7, 4, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxGRF8, 4, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxGRF9, 4, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxGRF10, 4, 11)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonGRFClear2, 5, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonGRFClear3, 5, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonGRFClear4, 5, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonGRFClear5, 5, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonGRFClear6, 5, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonGRFClear7, 5, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonGRFClear8, 5, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonGRFClear9, 5, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonGRFClear10, 5, 11)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 1, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 1, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.Label13, 1, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 1, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.Label15, 1, 11)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxNet2, 6, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxNet3, 6, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxNet4, 6, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxNet5, 6, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxNet6, 6, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxNet7, 6, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxNet8, 6, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxNet9, 6, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxNet10, 6, 11)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonNetClear2, 7, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonNetClear3, 7, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonNetClear4, 7, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonNetClear5, 7, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonNetClear6, 7, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonNetClear7, 7, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonNetClear8, 7, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonNetClear9, 7, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonNetClear10, 7, 11)
        Me.TableLayoutPanel3.Controls.Add(Me.Label16, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBox1, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBox2, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBox3, 3, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBox4, 3, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBox5, 3, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBox6, 3, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBox7, 3, 8)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBox8, 3, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBox9, 3, 10)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBox10, 3, 11)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 38)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 13
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(878, 325)
        Me.TableLayoutPanel3.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(345, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(5)
        Me.Label1.Size = New System.Drawing.Size(117, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Provision for GRF"
        '
        'TextBoxProject1
        '
        Me.TextBoxProject1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxProject1.Location = New System.Drawing.Point(48, 36)
        Me.TextBoxProject1.Name = "TextBoxProject1"
        Me.TextBoxProject1.ReadOnly = True
        Me.TextBoxProject1.Size = New System.Drawing.Size(213, 20)
        Me.TextBoxProject1.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(603, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(5)
        Me.Label2.Size = New System.Drawing.Size(101, 23)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Net Unrealized"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(551, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(5)
        Me.Label4.Size = New System.Drawing.Size(46, 23)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Clear"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(809, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(5)
        Me.Label5.Size = New System.Drawing.Size(46, 23)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Clear"
        '
        'ComboBoxGRF1
        '
        Me.ComboBoxGRF1.FormattingEnabled = True
        Me.ComboBoxGRF1.Location = New System.Drawing.Point(345, 36)
        Me.ComboBoxGRF1.Name = "ComboBoxGRF1"
        Me.ComboBoxGRF1.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxGRF1.TabIndex = 18
        '
        'ComboBoxGRF2
        '
        Me.ComboBoxGRF2.FormattingEnabled = True
        Me.ComboBoxGRF2.Location = New System.Drawing.Point(345, 65)
        Me.ComboBoxGRF2.Name = "ComboBoxGRF2"
        Me.ComboBoxGRF2.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxGRF2.TabIndex = 20
        '
        'ButtonGRFClear1
        '
        Me.ButtonGRFClear1.Location = New System.Drawing.Point(551, 36)
        Me.ButtonGRFClear1.Name = "ButtonGRFClear1"
        Me.ButtonGRFClear1.Size = New System.Drawing.Size(32, 23)
        Me.ButtonGRFClear1.TabIndex = 36
        Me.ButtonGRFClear1.Text = "X"
        Me.ButtonGRFClear1.UseVisualStyleBackColor = True
        '
        'ButtonNetClear1
        '
        Me.ButtonNetClear1.Location = New System.Drawing.Point(809, 36)
        Me.ButtonNetClear1.Name = "ButtonNetClear1"
        Me.ButtonNetClear1.Size = New System.Drawing.Size(32, 23)
        Me.ButtonNetClear1.TabIndex = 40
        Me.ButtonNetClear1.Text = "X"
        Me.ButtonNetClear1.UseVisualStyleBackColor = True
        '
        'ComboBoxNet1
        '
        Me.ComboBoxNet1.FormattingEnabled = True
        Me.ComboBoxNet1.Location = New System.Drawing.Point(603, 36)
        Me.ComboBoxNet1.Name = "ComboBoxNet1"
        Me.ComboBoxNet1.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxNet1.TabIndex = 41
        '
        'TextBoxProject2
        '
        Me.TextBoxProject2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxProject2.Location = New System.Drawing.Point(48, 65)
        Me.TextBoxProject2.Name = "TextBoxProject2"
        Me.TextBoxProject2.ReadOnly = True
        Me.TextBoxProject2.Size = New System.Drawing.Size(213, 20)
        Me.TextBoxProject2.TabIndex = 42
        '
        'TextBoxProject3
        '
        Me.TextBoxProject3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxProject3.Location = New System.Drawing.Point(48, 94)
        Me.TextBoxProject3.Name = "TextBoxProject3"
        Me.TextBoxProject3.ReadOnly = True
        Me.TextBoxProject3.Size = New System.Drawing.Size(213, 20)
        Me.TextBoxProject3.TabIndex = 43
        '
        'TextBoxProject4
        '
        Me.TextBoxProject4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxProject4.Location = New System.Drawing.Point(48, 123)
        Me.TextBoxProject4.Name = "TextBoxProject4"
        Me.TextBoxProject4.ReadOnly = True
        Me.TextBoxProject4.Size = New System.Drawing.Size(213, 20)
        Me.TextBoxProject4.TabIndex = 44
        '
        'TextBoxProject5
        '
        Me.TextBoxProject5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxProject5.Location = New System.Drawing.Point(48, 152)
        Me.TextBoxProject5.Name = "TextBoxProject5"
        Me.TextBoxProject5.ReadOnly = True
        Me.TextBoxProject5.Size = New System.Drawing.Size(213, 20)
        Me.TextBoxProject5.TabIndex = 45
        '
        'TextBoxProject6
        '
        Me.TextBoxProject6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxProject6.Location = New System.Drawing.Point(48, 181)
        Me.TextBoxProject6.Name = "TextBoxProject6"
        Me.TextBoxProject6.ReadOnly = True
        Me.TextBoxProject6.Size = New System.Drawing.Size(213, 20)
        Me.TextBoxProject6.TabIndex = 46
        '
        'TextBoxProject7
        '
        Me.TextBoxProject7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxProject7.Location = New System.Drawing.Point(48, 210)
        Me.TextBoxProject7.Name = "TextBoxProject7"
        Me.TextBoxProject7.ReadOnly = True
        Me.TextBoxProject7.Size = New System.Drawing.Size(213, 20)
        Me.TextBoxProject7.TabIndex = 47
        '
        'TextBoxProject10
        '
        Me.TextBoxProject10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxProject10.Location = New System.Drawing.Point(48, 297)
        Me.TextBoxProject10.Name = "TextBoxProject10"
        Me.TextBoxProject10.ReadOnly = True
        Me.TextBoxProject10.Size = New System.Drawing.Size(213, 20)
        Me.TextBoxProject10.TabIndex = 48
        '
        'TextBoxProject8
        '
        Me.TextBoxProject8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxProject8.Location = New System.Drawing.Point(48, 239)
        Me.TextBoxProject8.Name = "TextBoxProject8"
        Me.TextBoxProject8.ReadOnly = True
        Me.TextBoxProject8.Size = New System.Drawing.Size(213, 20)
        Me.TextBoxProject8.TabIndex = 49
        '
        'TextBoxProject9
        '
        Me.TextBoxProject9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxProject9.Location = New System.Drawing.Point(48, 268)
        Me.TextBoxProject9.Name = "TextBoxProject9"
        Me.TextBoxProject9.ReadOnly = True
        Me.TextBoxProject9.Size = New System.Drawing.Size(213, 20)
        Me.TextBoxProject9.TabIndex = 50
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(48, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(5)
        Me.Label6.Size = New System.Drawing.Size(57, 23)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "Project"
        '
        'ComboBoxGRF3
        '
        Me.ComboBoxGRF3.FormattingEnabled = True
        Me.ComboBoxGRF3.Location = New System.Drawing.Point(345, 94)
        Me.ComboBoxGRF3.Name = "ComboBoxGRF3"
        Me.ComboBoxGRF3.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxGRF3.TabIndex = 52
        '
        'ComboBoxGRF4
        '
        Me.ComboBoxGRF4.FormattingEnabled = True
        Me.ComboBoxGRF4.Location = New System.Drawing.Point(345, 123)
        Me.ComboBoxGRF4.Name = "ComboBoxGRF4"
        Me.ComboBoxGRF4.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxGRF4.TabIndex = 53
        '
        'ComboBoxGRF5
        '
        Me.ComboBoxGRF5.FormattingEnabled = True
        Me.ComboBoxGRF5.Location = New System.Drawing.Point(345, 152)
        Me.ComboBoxGRF5.Name = "ComboBoxGRF5"
        Me.ComboBoxGRF5.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxGRF5.TabIndex = 54
        '
        'ComboBoxGRF6
        '
        Me.ComboBoxGRF6.FormattingEnabled = True
        Me.ComboBoxGRF6.Location = New System.Drawing.Point(345, 181)
        Me.ComboBoxGRF6.Name = "ComboBoxGRF6"
        Me.ComboBoxGRF6.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxGRF6.TabIndex = 55
        '
        'ComboBoxGRF7
        '
        Me.ComboBoxGRF7.FormattingEnabled = True
        Me.ComboBoxGRF7.Location = New System.Drawing.Point(345, 210)
        Me.ComboBoxGRF7.Name = "ComboBoxGRF7"
        Me.ComboBoxGRF7.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxGRF7.TabIndex = 56
        '
        'ComboBoxGRF8
        '
        Me.ComboBoxGRF8.FormattingEnabled = True
        Me.ComboBoxGRF8.Location = New System.Drawing.Point(345, 239)
        Me.ComboBoxGRF8.Name = "ComboBoxGRF8"
        Me.ComboBoxGRF8.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxGRF8.TabIndex = 57
        '
        'ComboBoxGRF9
        '
        Me.ComboBoxGRF9.FormattingEnabled = True
        Me.ComboBoxGRF9.Location = New System.Drawing.Point(345, 268)
        Me.ComboBoxGRF9.Name = "ComboBoxGRF9"
        Me.ComboBoxGRF9.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxGRF9.TabIndex = 58
        '
        'ComboBoxGRF10
        '
        Me.ComboBoxGRF10.FormattingEnabled = True
        Me.ComboBoxGRF10.Location = New System.Drawing.Point(345, 297)
        Me.ComboBoxGRF10.Name = "ComboBoxGRF10"
        Me.ComboBoxGRF10.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxGRF10.TabIndex = 59
        '
        'ButtonGRFClear2
        '
        Me.ButtonGRFClear2.Location = New System.Drawing.Point(551, 65)
        Me.ButtonGRFClear2.Name = "ButtonGRFClear2"
        Me.ButtonGRFClear2.Size = New System.Drawing.Size(32, 23)
        Me.ButtonGRFClear2.TabIndex = 60
        Me.ButtonGRFClear2.Text = "X"
        Me.ButtonGRFClear2.UseVisualStyleBackColor = True
        '
        'ButtonGRFClear3
        '
        Me.ButtonGRFClear3.Location = New System.Drawing.Point(551, 94)
        Me.ButtonGRFClear3.Name = "ButtonGRFClear3"
        Me.ButtonGRFClear3.Size = New System.Drawing.Size(32, 23)
        Me.ButtonGRFClear3.TabIndex = 61
        Me.ButtonGRFClear3.Text = "X"
        Me.ButtonGRFClear3.UseVisualStyleBackColor = True
        '
        'ButtonGRFClear4
        '
        Me.ButtonGRFClear4.Location = New System.Drawing.Point(551, 123)
        Me.ButtonGRFClear4.Name = "ButtonGRFClear4"
        Me.ButtonGRFClear4.Size = New System.Drawing.Size(32, 23)
        Me.ButtonGRFClear4.TabIndex = 62
        Me.ButtonGRFClear4.Text = "X"
        Me.ButtonGRFClear4.UseVisualStyleBackColor = True
        '
        'ButtonGRFClear5
        '
        Me.ButtonGRFClear5.Location = New System.Drawing.Point(551, 152)
        Me.ButtonGRFClear5.Name = "ButtonGRFClear5"
        Me.ButtonGRFClear5.Size = New System.Drawing.Size(32, 23)
        Me.ButtonGRFClear5.TabIndex = 63
        Me.ButtonGRFClear5.Text = "X"
        Me.ButtonGRFClear5.UseVisualStyleBackColor = True
        '
        'ButtonGRFClear6
        '
        Me.ButtonGRFClear6.Location = New System.Drawing.Point(551, 181)
        Me.ButtonGRFClear6.Name = "ButtonGRFClear6"
        Me.ButtonGRFClear6.Size = New System.Drawing.Size(32, 23)
        Me.ButtonGRFClear6.TabIndex = 64
        Me.ButtonGRFClear6.Text = "X"
        Me.ButtonGRFClear6.UseVisualStyleBackColor = True
        '
        'ButtonGRFClear7
        '
        Me.ButtonGRFClear7.Location = New System.Drawing.Point(551, 210)
        Me.ButtonGRFClear7.Name = "ButtonGRFClear7"
        Me.ButtonGRFClear7.Size = New System.Drawing.Size(32, 23)
        Me.ButtonGRFClear7.TabIndex = 65
        Me.ButtonGRFClear7.Text = "X"
        Me.ButtonGRFClear7.UseVisualStyleBackColor = True
        '
        'ButtonGRFClear8
        '
        Me.ButtonGRFClear8.Location = New System.Drawing.Point(551, 239)
        Me.ButtonGRFClear8.Name = "ButtonGRFClear8"
        Me.ButtonGRFClear8.Size = New System.Drawing.Size(32, 23)
        Me.ButtonGRFClear8.TabIndex = 66
        Me.ButtonGRFClear8.Text = "X"
        Me.ButtonGRFClear8.UseVisualStyleBackColor = True
        '
        'ButtonGRFClear9
        '
        Me.ButtonGRFClear9.Location = New System.Drawing.Point(551, 268)
        Me.ButtonGRFClear9.Name = "ButtonGRFClear9"
        Me.ButtonGRFClear9.Size = New System.Drawing.Size(32, 23)
        Me.ButtonGRFClear9.TabIndex = 67
        Me.ButtonGRFClear9.Text = "X"
        Me.ButtonGRFClear9.UseVisualStyleBackColor = True
        '
        'ButtonGRFClear10
        '
        Me.ButtonGRFClear10.Location = New System.Drawing.Point(551, 297)
        Me.ButtonGRFClear10.Name = "ButtonGRFClear10"
        Me.ButtonGRFClear10.Size = New System.Drawing.Size(32, 23)
        Me.ButtonGRFClear10.TabIndex = 68
        Me.ButtonGRFClear10.Text = "X"
        Me.ButtonGRFClear10.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(23, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 69
        Me.Label7.Text = "2"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(23, 91)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 13)
        Me.Label8.TabIndex = 70
        Me.Label8.Text = "3"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(23, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 71
        Me.Label9.Text = "4"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(23, 149)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 72
        Me.Label10.Text = "5"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(23, 178)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 13)
        Me.Label11.TabIndex = 73
        Me.Label11.Text = "6"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(23, 207)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(13, 13)
        Me.Label12.TabIndex = 74
        Me.Label12.Text = "7"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(23, 236)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 13)
        Me.Label13.TabIndex = 75
        Me.Label13.Text = "8"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(23, 265)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 13)
        Me.Label14.TabIndex = 76
        Me.Label14.Text = "9"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(23, 294)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(19, 13)
        Me.Label15.TabIndex = 77
        Me.Label15.Text = "10"
        '
        'ComboBoxNet2
        '
        Me.ComboBoxNet2.FormattingEnabled = True
        Me.ComboBoxNet2.Location = New System.Drawing.Point(603, 65)
        Me.ComboBoxNet2.Name = "ComboBoxNet2"
        Me.ComboBoxNet2.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxNet2.TabIndex = 78
        '
        'ComboBoxNet3
        '
        Me.ComboBoxNet3.FormattingEnabled = True
        Me.ComboBoxNet3.Location = New System.Drawing.Point(603, 94)
        Me.ComboBoxNet3.Name = "ComboBoxNet3"
        Me.ComboBoxNet3.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxNet3.TabIndex = 79
        '
        'ComboBoxNet4
        '
        Me.ComboBoxNet4.FormattingEnabled = True
        Me.ComboBoxNet4.Location = New System.Drawing.Point(603, 123)
        Me.ComboBoxNet4.Name = "ComboBoxNet4"
        Me.ComboBoxNet4.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxNet4.TabIndex = 80
        '
        'ComboBoxNet5
        '
        Me.ComboBoxNet5.FormattingEnabled = True
        Me.ComboBoxNet5.Location = New System.Drawing.Point(603, 152)
        Me.ComboBoxNet5.Name = "ComboBoxNet5"
        Me.ComboBoxNet5.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxNet5.TabIndex = 81
        '
        'ComboBoxNet6
        '
        Me.ComboBoxNet6.FormattingEnabled = True
        Me.ComboBoxNet6.Location = New System.Drawing.Point(603, 181)
        Me.ComboBoxNet6.Name = "ComboBoxNet6"
        Me.ComboBoxNet6.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxNet6.TabIndex = 82
        '
        'ComboBoxNet7
        '
        Me.ComboBoxNet7.FormattingEnabled = True
        Me.ComboBoxNet7.Location = New System.Drawing.Point(603, 210)
        Me.ComboBoxNet7.Name = "ComboBoxNet7"
        Me.ComboBoxNet7.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxNet7.TabIndex = 83
        '
        'ComboBoxNet8
        '
        Me.ComboBoxNet8.FormattingEnabled = True
        Me.ComboBoxNet8.Location = New System.Drawing.Point(603, 239)
        Me.ComboBoxNet8.Name = "ComboBoxNet8"
        Me.ComboBoxNet8.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxNet8.TabIndex = 84
        '
        'ComboBoxNet9
        '
        Me.ComboBoxNet9.FormattingEnabled = True
        Me.ComboBoxNet9.Location = New System.Drawing.Point(603, 268)
        Me.ComboBoxNet9.Name = "ComboBoxNet9"
        Me.ComboBoxNet9.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxNet9.TabIndex = 85
        '
        'ComboBoxNet10
        '
        Me.ComboBoxNet10.FormattingEnabled = True
        Me.ComboBoxNet10.Location = New System.Drawing.Point(603, 297)
        Me.ComboBoxNet10.Name = "ComboBoxNet10"
        Me.ComboBoxNet10.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxNet10.TabIndex = 86
        '
        'ButtonNetClear2
        '
        Me.ButtonNetClear2.Location = New System.Drawing.Point(809, 65)
        Me.ButtonNetClear2.Name = "ButtonNetClear2"
        Me.ButtonNetClear2.Size = New System.Drawing.Size(32, 23)
        Me.ButtonNetClear2.TabIndex = 87
        Me.ButtonNetClear2.Text = "X"
        Me.ButtonNetClear2.UseVisualStyleBackColor = True
        '
        'ButtonNetClear3
        '
        Me.ButtonNetClear3.Location = New System.Drawing.Point(809, 94)
        Me.ButtonNetClear3.Name = "ButtonNetClear3"
        Me.ButtonNetClear3.Size = New System.Drawing.Size(32, 23)
        Me.ButtonNetClear3.TabIndex = 88
        Me.ButtonNetClear3.Text = "X"
        Me.ButtonNetClear3.UseVisualStyleBackColor = True
        '
        'ButtonNetClear4
        '
        Me.ButtonNetClear4.Location = New System.Drawing.Point(809, 123)
        Me.ButtonNetClear4.Name = "ButtonNetClear4"
        Me.ButtonNetClear4.Size = New System.Drawing.Size(32, 23)
        Me.ButtonNetClear4.TabIndex = 89
        Me.ButtonNetClear4.Text = "X"
        Me.ButtonNetClear4.UseVisualStyleBackColor = True
        '
        'ButtonNetClear5
        '
        Me.ButtonNetClear5.Location = New System.Drawing.Point(809, 152)
        Me.ButtonNetClear5.Name = "ButtonNetClear5"
        Me.ButtonNetClear5.Size = New System.Drawing.Size(32, 23)
        Me.ButtonNetClear5.TabIndex = 90
        Me.ButtonNetClear5.Text = "X"
        Me.ButtonNetClear5.UseVisualStyleBackColor = True
        '
        'ButtonNetClear6
        '
        Me.ButtonNetClear6.Location = New System.Drawing.Point(809, 181)
        Me.ButtonNetClear6.Name = "ButtonNetClear6"
        Me.ButtonNetClear6.Size = New System.Drawing.Size(32, 23)
        Me.ButtonNetClear6.TabIndex = 91
        Me.ButtonNetClear6.Text = "X"
        Me.ButtonNetClear6.UseVisualStyleBackColor = True
        '
        'ButtonNetClear7
        '
        Me.ButtonNetClear7.Location = New System.Drawing.Point(809, 210)
        Me.ButtonNetClear7.Name = "ButtonNetClear7"
        Me.ButtonNetClear7.Size = New System.Drawing.Size(32, 23)
        Me.ButtonNetClear7.TabIndex = 92
        Me.ButtonNetClear7.Text = "X"
        Me.ButtonNetClear7.UseVisualStyleBackColor = True
        '
        'ButtonNetClear8
        '
        Me.ButtonNetClear8.Location = New System.Drawing.Point(809, 239)
        Me.ButtonNetClear8.Name = "ButtonNetClear8"
        Me.ButtonNetClear8.Size = New System.Drawing.Size(32, 23)
        Me.ButtonNetClear8.TabIndex = 93
        Me.ButtonNetClear8.Text = "X"
        Me.ButtonNetClear8.UseVisualStyleBackColor = True
        '
        'ButtonNetClear9
        '
        Me.ButtonNetClear9.Location = New System.Drawing.Point(809, 268)
        Me.ButtonNetClear9.Name = "ButtonNetClear9"
        Me.ButtonNetClear9.Size = New System.Drawing.Size(32, 23)
        Me.ButtonNetClear9.TabIndex = 94
        Me.ButtonNetClear9.Text = "X"
        Me.ButtonNetClear9.UseVisualStyleBackColor = True
        '
        'ButtonNetClear10
        '
        Me.ButtonNetClear10.Location = New System.Drawing.Point(809, 297)
        Me.ButtonNetClear10.Name = "ButtonNetClear10"
        Me.ButtonNetClear10.Size = New System.Drawing.Size(32, 23)
        Me.ButtonNetClear10.TabIndex = 95
        Me.ButtonNetClear10.Text = "X"
        Me.ButtonNetClear10.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(267, 10)
        Me.Label16.Name = "Label16"
        Me.Label16.Padding = New System.Windows.Forms.Padding(5)
        Me.Label16.Size = New System.Drawing.Size(72, 23)
        Me.Label16.TabIndex = 96
        Me.Label16.Text = "With GRF"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(267, 36)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 97
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(267, 65)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox2.TabIndex = 98
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.Location = New System.Drawing.Point(267, 94)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox3.TabIndex = 99
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Checked = True
        Me.CheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox4.Location = New System.Drawing.Point(267, 123)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox4.TabIndex = 100
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.Location = New System.Drawing.Point(267, 152)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox5.TabIndex = 101
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Checked = True
        Me.CheckBox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox6.Location = New System.Drawing.Point(267, 181)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox6.TabIndex = 102
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Checked = True
        Me.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox7.Location = New System.Drawing.Point(267, 210)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox7.TabIndex = 103
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Checked = True
        Me.CheckBox8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox8.Location = New System.Drawing.Point(267, 239)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox8.TabIndex = 104
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Checked = True
        Me.CheckBox9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox9.Location = New System.Drawing.Point(267, 268)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox9.TabIndex = 105
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Checked = True
        Me.CheckBox10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox10.Location = New System.Drawing.Point(267, 297)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox10.TabIndex = 106
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'frmGRFSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 427)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGRFSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GRF Setup"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
