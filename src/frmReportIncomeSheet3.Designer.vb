Partial Class frmReportIncomeSheet3
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonPrintingSetup = New System.Windows.Forms.Button()
        Me.ButtonSignatoriesSetup = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBoxProject1 = New System.Windows.Forms.ComboBox()
        Me.ButtonClear1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonOtherClear1 = New System.Windows.Forms.Button()
        Me.ComboBoxOtherProject1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBoxProject2 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxOtherProject2 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxOtherProject3 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxProject3 = New System.Windows.Forms.ComboBox()
        Me.ButtonClear2 = New System.Windows.Forms.Button()
        Me.ButtonClear3 = New System.Windows.Forms.Button()
        Me.ButtonOtherClear2 = New System.Windows.Forms.Button()
        Me.ButtonOtherClear3 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboBoxProject4 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxOtherProject4 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboBoxOtherProject5 = New System.Windows.Forms.ComboBox()
        Me.ComboBoxProject5 = New System.Windows.Forms.ComboBox()
        Me.ButtonClear4 = New System.Windows.Forms.Button()
        Me.ButtonOtherClear4 = New System.Windows.Forms.Button()
        Me.ButtonOtherClear5 = New System.Windows.Forms.Button()
        Me.ButtonClear5 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.NumericUpDownGRFPercent = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.NumericUpDownGRFPercent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ReportViewer1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(944, 601)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 7
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 526.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonRefresh, 5, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrint, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.DateTimePicker1, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonPrintingSetup, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSignatoriesSetup, 5, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 1, 6)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(4, 354)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 8
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(936, 243)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Location = New System.Drawing.Point(797, 100)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(116, 35)
        Me.ButtonRefresh.TabIndex = 1
        Me.ButtonRefresh.Text = "Refresh"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Location = New System.Drawing.Point(691, 100)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(100, 35)
        Me.ButtonPrint.TabIndex = 2
        Me.ButtonPrint.Text = "Print"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "MMMM yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(545, 100)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(140, 20)
        Me.DateTimePicker1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(545, 66)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Month/Year Report Date"
        '
        'ButtonPrintingSetup
        '
        Me.ButtonPrintingSetup.Location = New System.Drawing.Point(691, 59)
        Me.ButtonPrintingSetup.Name = "ButtonPrintingSetup"
        Me.ButtonPrintingSetup.Size = New System.Drawing.Size(100, 35)
        Me.ButtonPrintingSetup.TabIndex = 12
        Me.ButtonPrintingSetup.Text = "Printing Setup"
        Me.ButtonPrintingSetup.UseVisualStyleBackColor = True
        '
        'ButtonSignatoriesSetup
        '
        Me.ButtonSignatoriesSetup.Location = New System.Drawing.Point(797, 59)
        Me.ButtonSignatoriesSetup.Name = "ButtonSignatoriesSetup"
        Me.ButtonSignatoriesSetup.Size = New System.Drawing.Size(116, 35)
        Me.ButtonSignatoriesSetup.TabIndex = 22
        Me.ButtonSignatoriesSetup.Text = "Signatories Setup"
        Me.ButtonSignatoriesSetup.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(797, 18)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(116, 35)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 6
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.Label13, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxProject1, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonClear1, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonOtherClear1, 5, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxOtherProject1, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxProject2, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxOtherProject2, 4, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxOtherProject3, 4, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxProject3, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonClear2, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonClear3, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonOtherClear2, 5, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonOtherClear3, 5, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 3, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxProject4, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxOtherProject4, 4, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 3, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxOtherProject5, 4, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxProject5, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonClear4, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonOtherClear4, 5, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonOtherClear5, 5, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonClear5, 2, 5)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(11, 18)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 6
        Me.TableLayoutPanel2.SetRowSpan(Me.TableLayoutPanel3, 5)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(520, 168)
        Me.TableLayoutPanel3.TabIndex = 23
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label13.Location = New System.Drawing.Point(3, 151)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 16)
        Me.Label13.TabIndex = 67
        Me.Label13.Text = "Project 5:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label9.Location = New System.Drawing.Point(3, 90)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 23)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "Project 3:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.Location = New System.Drawing.Point(3, 32)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 23)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Project 1:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxProject1
        '
        Me.ComboBoxProject1.FormattingEnabled = True
        Me.ComboBoxProject1.Location = New System.Drawing.Point(69, 30)
        Me.ComboBoxProject1.Name = "ComboBoxProject1"
        Me.ComboBoxProject1.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxProject1.TabIndex = 29
        '
        'ButtonClear1
        '
        Me.ButtonClear1.Location = New System.Drawing.Point(225, 30)
        Me.ButtonClear1.Name = "ButtonClear1"
        Me.ButtonClear1.Size = New System.Drawing.Size(32, 23)
        Me.ButtonClear1.TabIndex = 36
        Me.ButtonClear1.Text = "X"
        Me.ButtonClear1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(263, 31)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Project 1:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ButtonOtherClear1
        '
        Me.ButtonOtherClear1.Location = New System.Drawing.Point(485, 30)
        Me.ButtonOtherClear1.Name = "ButtonOtherClear1"
        Me.ButtonOtherClear1.Size = New System.Drawing.Size(32, 23)
        Me.ButtonOtherClear1.TabIndex = 39
        Me.ButtonOtherClear1.Text = "X"
        Me.ButtonOtherClear1.UseVisualStyleBackColor = True
        '
        'ComboBoxOtherProject1
        '
        Me.ComboBoxOtherProject1.FormattingEnabled = True
        Me.ComboBoxOtherProject1.Location = New System.Drawing.Point(329, 30)
        Me.ComboBoxOtherProject1.Name = "ComboBoxOtherProject1"
        Me.ComboBoxOtherProject1.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxOtherProject1.TabIndex = 40
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.Location = New System.Drawing.Point(3, 61)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 23)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Project 2:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.Location = New System.Drawing.Point(263, 61)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 23)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Project 2:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label6.Location = New System.Drawing.Point(263, 90)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 23)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "Project 3:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxProject2
        '
        Me.ComboBoxProject2.FormattingEnabled = True
        Me.ComboBoxProject2.Location = New System.Drawing.Point(69, 59)
        Me.ComboBoxProject2.Name = "ComboBoxProject2"
        Me.ComboBoxProject2.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxProject2.TabIndex = 45
        '
        'ComboBoxOtherProject2
        '
        Me.ComboBoxOtherProject2.FormattingEnabled = True
        Me.ComboBoxOtherProject2.Location = New System.Drawing.Point(329, 59)
        Me.ComboBoxOtherProject2.Name = "ComboBoxOtherProject2"
        Me.ComboBoxOtherProject2.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxOtherProject2.TabIndex = 46
        '
        'ComboBoxOtherProject3
        '
        Me.ComboBoxOtherProject3.FormattingEnabled = True
        Me.ComboBoxOtherProject3.Location = New System.Drawing.Point(329, 88)
        Me.ComboBoxOtherProject3.Name = "ComboBoxOtherProject3"
        Me.ComboBoxOtherProject3.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxOtherProject3.TabIndex = 48
        '
        'ComboBoxProject3
        '
        Me.ComboBoxProject3.FormattingEnabled = True
        Me.ComboBoxProject3.Location = New System.Drawing.Point(69, 88)
        Me.ComboBoxProject3.Name = "ComboBoxProject3"
        Me.ComboBoxProject3.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxProject3.TabIndex = 47
        '
        'ButtonClear2
        '
        Me.ButtonClear2.Location = New System.Drawing.Point(225, 59)
        Me.ButtonClear2.Name = "ButtonClear2"
        Me.ButtonClear2.Size = New System.Drawing.Size(32, 23)
        Me.ButtonClear2.TabIndex = 49
        Me.ButtonClear2.Text = "X"
        Me.ButtonClear2.UseVisualStyleBackColor = True
        '
        'ButtonClear3
        '
        Me.ButtonClear3.Location = New System.Drawing.Point(225, 88)
        Me.ButtonClear3.Name = "ButtonClear3"
        Me.ButtonClear3.Size = New System.Drawing.Size(32, 23)
        Me.ButtonClear3.TabIndex = 50
        Me.ButtonClear3.Text = "X"
        Me.ButtonClear3.UseVisualStyleBackColor = True
        '
        'ButtonOtherClear2
        '
        Me.ButtonOtherClear2.Location = New System.Drawing.Point(485, 59)
        Me.ButtonOtherClear2.Name = "ButtonOtherClear2"
        Me.ButtonOtherClear2.Size = New System.Drawing.Size(32, 23)
        Me.ButtonOtherClear2.TabIndex = 51
        Me.ButtonOtherClear2.Text = "X"
        Me.ButtonOtherClear2.UseVisualStyleBackColor = True
        '
        'ButtonOtherClear3
        '
        Me.ButtonOtherClear3.Location = New System.Drawing.Point(485, 88)
        Me.ButtonOtherClear3.Name = "ButtonOtherClear3"
        Me.ButtonOtherClear3.Size = New System.Drawing.Size(32, 23)
        Me.ButtonOtherClear3.TabIndex = 52
        Me.ButtonOtherClear3.Text = "X"
        Me.ButtonOtherClear3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.Location = New System.Drawing.Point(142, 4)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 23)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "Major Projects"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label8.Location = New System.Drawing.Point(397, 4)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 23)
        Me.Label8.TabIndex = 54
        Me.Label8.Text = "Other Projects"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label10.Location = New System.Drawing.Point(3, 119)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 23)
        Me.Label10.TabIndex = 56
        Me.Label10.Text = "Project 4:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label11.Location = New System.Drawing.Point(263, 119)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 23)
        Me.Label11.TabIndex = 57
        Me.Label11.Text = "Project 4:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxProject4
        '
        Me.ComboBoxProject4.FormattingEnabled = True
        Me.ComboBoxProject4.Location = New System.Drawing.Point(69, 117)
        Me.ComboBoxProject4.Name = "ComboBoxProject4"
        Me.ComboBoxProject4.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxProject4.TabIndex = 59
        '
        'ComboBoxOtherProject4
        '
        Me.ComboBoxOtherProject4.FormattingEnabled = True
        Me.ComboBoxOtherProject4.Location = New System.Drawing.Point(329, 117)
        Me.ComboBoxOtherProject4.Name = "ComboBoxOtherProject4"
        Me.ComboBoxOtherProject4.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxOtherProject4.TabIndex = 60
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label12.Location = New System.Drawing.Point(263, 148)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 23)
        Me.Label12.TabIndex = 58
        Me.Label12.Text = "Project 5:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxOtherProject5
        '
        Me.ComboBoxOtherProject5.FormattingEnabled = True
        Me.ComboBoxOtherProject5.Location = New System.Drawing.Point(329, 146)
        Me.ComboBoxOtherProject5.Name = "ComboBoxOtherProject5"
        Me.ComboBoxOtherProject5.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxOtherProject5.TabIndex = 61
        '
        'ComboBoxProject5
        '
        Me.ComboBoxProject5.FormattingEnabled = True
        Me.ComboBoxProject5.Location = New System.Drawing.Point(69, 146)
        Me.ComboBoxProject5.Name = "ComboBoxProject5"
        Me.ComboBoxProject5.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxProject5.TabIndex = 62
        '
        'ButtonClear4
        '
        Me.ButtonClear4.Location = New System.Drawing.Point(225, 117)
        Me.ButtonClear4.Name = "ButtonClear4"
        Me.ButtonClear4.Size = New System.Drawing.Size(32, 23)
        Me.ButtonClear4.TabIndex = 63
        Me.ButtonClear4.Text = "X"
        Me.ButtonClear4.UseVisualStyleBackColor = True
        '
        'ButtonOtherClear4
        '
        Me.ButtonOtherClear4.Location = New System.Drawing.Point(485, 117)
        Me.ButtonOtherClear4.Name = "ButtonOtherClear4"
        Me.ButtonOtherClear4.Size = New System.Drawing.Size(32, 23)
        Me.ButtonOtherClear4.TabIndex = 64
        Me.ButtonOtherClear4.Text = "X"
        Me.ButtonOtherClear4.UseVisualStyleBackColor = True
        '
        'ButtonOtherClear5
        '
        Me.ButtonOtherClear5.Location = New System.Drawing.Point(485, 146)
        Me.ButtonOtherClear5.Name = "ButtonOtherClear5"
        Me.ButtonOtherClear5.Size = New System.Drawing.Size(32, 23)
        Me.ButtonOtherClear5.TabIndex = 65
        Me.ButtonOtherClear5.Text = "X"
        Me.ButtonOtherClear5.UseVisualStyleBackColor = True
        '
        'ButtonClear5
        '
        Me.ButtonClear5.Location = New System.Drawing.Point(225, 146)
        Me.ButtonClear5.Name = "ButtonClear5"
        Me.ButtonClear5.Size = New System.Drawing.Size(32, 23)
        Me.ButtonClear5.TabIndex = 66
        Me.ButtonClear5.Text = "X"
        Me.ButtonClear5.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.88561!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 39.11439!))
        Me.TableLayoutPanel4.Controls.Add(Me.NumericUpDownGRFPercent, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label14, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(11, 192)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(260, 34)
        Me.TableLayoutPanel4.TabIndex = 24
        '
        'NumericUpDownGRFPercent
        '
        Me.NumericUpDownGRFPercent.Location = New System.Drawing.Point(166, 8)
        Me.NumericUpDownGRFPercent.Margin = New System.Windows.Forms.Padding(8)
        Me.NumericUpDownGRFPercent.Name = "NumericUpDownGRFPercent"
        Me.NumericUpDownGRFPercent.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDownGRFPercent.TabIndex = 29
        Me.NumericUpDownGRFPercent.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 10)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 10, 3, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(152, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Computed Provision for GRF %"
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.DimGray
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTitle.Location = New System.Drawing.Point(1, 1)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(942, 35)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Statement of Income and Expense Consolidated Report (Sheet 3)"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewer1.Location = New System.Drawing.Point(4, 40)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(936, 307)
        Me.ReportViewer1.TabIndex = 8
        '
        'frmReportIncomeSheet3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(944, 601)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "frmReportIncomeSheet3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Statement of Income and Expense Consolidated Report (Sheet 3)"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.NumericUpDownGRFPercent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonRefresh As System.Windows.Forms.Button
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonPrintingSetup As System.Windows.Forms.Button
    Friend WithEvents ButtonSignatoriesSetup As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ButtonClear1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonOtherClear1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ButtonClear2 As System.Windows.Forms.Button
    Friend WithEvents ButtonClear3 As System.Windows.Forms.Button
    Friend WithEvents ButtonOtherClear2 As System.Windows.Forms.Button
    Friend WithEvents ButtonOtherClear3 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ButtonClear4 As System.Windows.Forms.Button
    Friend WithEvents ButtonOtherClear4 As System.Windows.Forms.Button
    Friend WithEvents ButtonOtherClear5 As System.Windows.Forms.Button
    Friend WithEvents ButtonClear5 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents NumericUpDownGRFPercent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
End Class
