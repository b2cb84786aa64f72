Partial Class frmDividendPatRef_Distribute2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDividendPatRef_Distribute2))
        Me.dgvData = New System.Windows.Forms.DataGridView
        Me.client_code = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.account_name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.client_category = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.client_type = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dividend = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.patref = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.total_distribute = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Retention = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Damayan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Net_Amount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idclient = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnDone = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTotalDividend = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblNumberItems = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblProgress = New System.Windows.Forms.Label
        Me.lblTotalPatref = New System.Windows.Forms.Label
        Me.btnPostInterest = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ButtonCustomizePrinting = New System.Windows.Forms.Button
        Me.ButtonPrintOR = New System.Windows.Forms.Button
        Me.lblDocNumber = New System.Windows.Forms.Label
        Me.btnSelectDocument = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.dtPostingDate = New System.Windows.Forms.DateTimePicker
        Me.lblMode = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.lblTotal_Distribute = New System.Windows.Forms.Label
        Me.btnProcess = New System.Windows.Forms.Button
        Me.dtMonthEndDate = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboPatRefPayable = New System.Windows.Forms.ComboBox
        Me.btnPrint = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboShare1 = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.RadioButtonCode = New System.Windows.Forms.RadioButton
        Me.RadioButtonName = New System.Windows.Forms.RadioButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboDividendPayable = New System.Windows.Forms.ComboBox
        Me.TextBoxDividendNumber = New System.Windows.Forms.TextBox
        Me.TextBoxPatrefNumber = New System.Windows.Forms.TextBox
        Me.ButtonSelectDividend = New System.Windows.Forms.Button
        Me.ButtonSelectPatref = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextBoxShareBalance = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.ComboBoxNoMortuary = New System.Windows.Forms.ComboBox
        Me.TextBoxAnniversary = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.ComboBoxClientType = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextBoxShareRetention = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBoxSeniorAmount = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.TextBoxDamayanAmount = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cboSavingsDeposit = New System.Windows.Forms.ComboBox
        Me.cboMortuary = New System.Windows.Forms.ComboBox
        Me.cboShare2 = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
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
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvData
        '
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgvData.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvData.BackgroundColor = System.Drawing.Color.White
        Me.dgvData.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvData.ColumnHeadersHeight = 30
        Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.client_code, Me.account_name, Me.client_category, Me.client_type, Me.dividend, Me.patref, Me.total_distribute, Me.Retention, Me.Damayan, Me.Net_Amount, Me.idclient})
        Me.dgvData.Location = New System.Drawing.Point(5, 35)
        Me.dgvData.Name = "dgvData"
        Me.dgvData.ReadOnly = True
        Me.dgvData.Size = New System.Drawing.Size(962, 153)
        Me.dgvData.TabIndex = 307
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
        Me.account_name.DataPropertyName = "account_name"
        Me.account_name.HeaderText = "Name"
        Me.account_name.Name = "account_name"
        Me.account_name.ReadOnly = True
        Me.account_name.Width = 200
        '
        'client_category
        '
        Me.client_category.DataPropertyName = "client_category"
        Me.client_category.HeaderText = "Category"
        Me.client_category.Name = "client_category"
        Me.client_category.ReadOnly = True
        '
        'client_type
        '
        Me.client_type.DataPropertyName = "client_type"
        Me.client_type.HeaderText = "Type"
        Me.client_type.Name = "client_type"
        Me.client_type.ReadOnly = True
        '
        'dividend
        '
        Me.dividend.DataPropertyName = "dividend"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "n2"
        Me.dividend.DefaultCellStyle = DataGridViewCellStyle18
        Me.dividend.HeaderText = "Dividend"
        Me.dividend.Name = "dividend"
        Me.dividend.ReadOnly = True
        '
        'patref
        '
        Me.patref.DataPropertyName = "patref"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "n2"
        Me.patref.DefaultCellStyle = DataGridViewCellStyle19
        Me.patref.HeaderText = "PatRef"
        Me.patref.Name = "patref"
        Me.patref.ReadOnly = True
        '
        'total_distribute
        '
        Me.total_distribute.DataPropertyName = "total_distribute"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "n2"
        Me.total_distribute.DefaultCellStyle = DataGridViewCellStyle20
        Me.total_distribute.HeaderText = "Total Amount"
        Me.total_distribute.Name = "total_distribute"
        Me.total_distribute.ReadOnly = True
        '
        'Retention
        '
        Me.Retention.DataPropertyName = "retention"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "n2"
        Me.Retention.DefaultCellStyle = DataGridViewCellStyle21
        Me.Retention.HeaderText = "Retention"
        Me.Retention.Name = "Retention"
        Me.Retention.ReadOnly = True
        Me.Retention.Width = 80
        '
        'Damayan
        '
        Me.Damayan.DataPropertyName = "damayan"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "n2"
        Me.Damayan.DefaultCellStyle = DataGridViewCellStyle22
        Me.Damayan.HeaderText = "Less Mortuary"
        Me.Damayan.Name = "Damayan"
        Me.Damayan.ReadOnly = True
        Me.Damayan.Width = 80
        '
        'Net_Amount
        '
        Me.Net_Amount.DataPropertyName = "net_amount"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "n2"
        Me.Net_Amount.DefaultCellStyle = DataGridViewCellStyle10
        Me.Net_Amount.HeaderText = "Net Amount"
        Me.Net_Amount.Name = "Net_Amount"
        Me.Net_Amount.ReadOnly = True
        Me.Net_Amount.Width = 80
        '
        'idclient
        '
        Me.idclient.DataPropertyName = "idclient"
        Me.idclient.HeaderText = "idclient"
        Me.idclient.Name = "idclient"
        Me.idclient.ReadOnly = True
        Me.idclient.Visible = False
        '
        'btnDone
        '
        Me.btnDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDone.BackColor = System.Drawing.SystemColors.Control
        Me.btnDone.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnDone.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnDone.FlatAppearance.BorderSize = 2
        Me.btnDone.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.btnDone.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDone.Location = New System.Drawing.Point(743, 47)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(93, 27)
        Me.btnDone.TabIndex = 3
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DimGray
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(976, 25)
        Me.Label1.TabIndex = 310
        Me.Label1.Text = "Distribute Dividend - PatRef 2"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTotalDividend
        '
        Me.lblTotalDividend.BackColor = System.Drawing.Color.White
        Me.lblTotalDividend.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalDividend.Location = New System.Drawing.Point(42, 0)
        Me.lblTotalDividend.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalDividend.Name = "lblTotalDividend"
        Me.lblTotalDividend.Padding = New System.Windows.Forms.Padding(3)
        Me.lblTotalDividend.Size = New System.Drawing.Size(100, 20)
        Me.lblTotalDividend.TabIndex = 313
        Me.lblTotalDividend.Text = "0"
        Me.lblTotalDividend.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 314
        Me.Label3.Text = "Totals"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(61, 198)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 315
        Me.Label4.Text = "Total Items:"
        '
        'lblNumberItems
        '
        Me.lblNumberItems.BackColor = System.Drawing.Color.White
        Me.lblNumberItems.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumberItems.Location = New System.Drawing.Point(129, 198)
        Me.lblNumberItems.Name = "lblNumberItems"
        Me.lblNumberItems.Padding = New System.Windows.Forms.Padding(3)
        Me.lblNumberItems.Size = New System.Drawing.Size(65, 20)
        Me.lblNumberItems.TabIndex = 316
        Me.lblNumberItems.Text = "0"
        Me.lblNumberItems.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ProgressBar1.Location = New System.Drawing.Point(91, 229)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(262, 10)
        Me.ProgressBar1.TabIndex = 318
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(22, 226)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 13)
        Me.Label11.TabIndex = 332
        Me.Label11.Text = "Progress"
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgress.Location = New System.Drawing.Point(359, 226)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(33, 13)
        Me.lblProgress.TabIndex = 333
        Me.lblProgress.Text = "100%"
        '
        'lblTotalPatref
        '
        Me.lblTotalPatref.BackColor = System.Drawing.Color.White
        Me.lblTotalPatref.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPatref.Location = New System.Drawing.Point(142, 0)
        Me.lblTotalPatref.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotalPatref.Name = "lblTotalPatref"
        Me.lblTotalPatref.Padding = New System.Windows.Forms.Padding(3)
        Me.lblTotalPatref.Size = New System.Drawing.Size(100, 20)
        Me.lblTotalPatref.TabIndex = 354
        Me.lblTotalPatref.Text = "0"
        Me.lblTotalPatref.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPostInterest
        '
        Me.btnPostInterest.BackColor = System.Drawing.SystemColors.Control
        Me.btnPostInterest.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnPostInterest.FlatAppearance.BorderSize = 2
        Me.btnPostInterest.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.btnPostInterest.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPostInterest.Location = New System.Drawing.Point(432, 47)
        Me.btnPostInterest.Name = "btnPostInterest"
        Me.btnPostInterest.Size = New System.Drawing.Size(117, 27)
        Me.btnPostInterest.TabIndex = 367
        Me.btnPostInterest.Text = "Post Distribution"
        Me.btnPostInterest.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.ButtonCustomizePrinting)
        Me.GroupBox2.Controls.Add(Me.ButtonPrintOR)
        Me.GroupBox2.Controls.Add(Me.lblDocNumber)
        Me.GroupBox2.Controls.Add(Me.btnSelectDocument)
        Me.GroupBox2.Controls.Add(Me.btnPostInterest)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.dtPostingDate)
        Me.GroupBox2.Controls.Add(Me.lblMode)
        Me.GroupBox2.Controls.Add(Me.btnDone)
        Me.GroupBox2.Location = New System.Drawing.Point(15, 476)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(842, 82)
        Me.GroupBox2.TabIndex = 369
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Posting Parameters"
        '
        'ButtonCustomizePrinting
        '
        Me.ButtonCustomizePrinting.Location = New System.Drawing.Point(593, 49)
        Me.ButtonCustomizePrinting.Name = "ButtonCustomizePrinting"
        Me.ButtonCustomizePrinting.Size = New System.Drawing.Size(103, 23)
        Me.ButtonCustomizePrinting.TabIndex = 372
        Me.ButtonCustomizePrinting.Text = "Customize Printing"
        Me.ButtonCustomizePrinting.UseVisualStyleBackColor = True
        '
        'ButtonPrintOR
        '
        Me.ButtonPrintOR.Location = New System.Drawing.Point(593, 16)
        Me.ButtonPrintOR.Name = "ButtonPrintOR"
        Me.ButtonPrintOR.Size = New System.Drawing.Size(103, 27)
        Me.ButtonPrintOR.TabIndex = 371
        Me.ButtonPrintOR.Text = "Print OR"
        Me.ButtonPrintOR.UseVisualStyleBackColor = True
        '
        'lblDocNumber
        '
        Me.lblDocNumber.BackColor = System.Drawing.Color.White
        Me.lblDocNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocNumber.Location = New System.Drawing.Point(313, 50)
        Me.lblDocNumber.Name = "lblDocNumber"
        Me.lblDocNumber.Padding = New System.Windows.Forms.Padding(3)
        Me.lblDocNumber.Size = New System.Drawing.Size(100, 20)
        Me.lblDocNumber.TabIndex = 369
        Me.lblDocNumber.Text = "0"
        Me.lblDocNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSelectDocument
        '
        Me.btnSelectDocument.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectDocument.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnSelectDocument.FlatAppearance.BorderSize = 2
        Me.btnSelectDocument.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.btnSelectDocument.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSelectDocument.Location = New System.Drawing.Point(190, 47)
        Me.btnSelectDocument.Name = "btnSelectDocument"
        Me.btnSelectDocument.Size = New System.Drawing.Size(117, 27)
        Me.btnSelectDocument.TabIndex = 368
        Me.btnSelectDocument.Text = "Select Document"
        Me.btnSelectDocument.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(58, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(117, 13)
        Me.Label9.TabIndex = 351
        Me.Label9.Text = "JV Number"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(59, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 13)
        Me.Label8.TabIndex = 350
        Me.Label8.Text = "Posting Date"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtPostingDate
        '
        Me.dtPostingDate.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtPostingDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtPostingDate.Location = New System.Drawing.Point(190, 19)
        Me.dtPostingDate.Name = "dtPostingDate"
        Me.dtPostingDate.Size = New System.Drawing.Size(117, 22)
        Me.dtPostingDate.TabIndex = 320
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.ForeColor = System.Drawing.Color.Green
        Me.lblMode.Location = New System.Drawing.Point(429, 23)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(45, 13)
        Me.lblMode.TabIndex = 370
        Me.lblMode.Text = "Savings"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTotal_Distribute, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTotalDividend, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTotalPatref, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(285, 198)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(351, 23)
        Me.TableLayoutPanel1.TabIndex = 377
        '
        'lblTotal_Distribute
        '
        Me.lblTotal_Distribute.BackColor = System.Drawing.Color.White
        Me.lblTotal_Distribute.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal_Distribute.Location = New System.Drawing.Point(242, 0)
        Me.lblTotal_Distribute.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotal_Distribute.Name = "lblTotal_Distribute"
        Me.lblTotal_Distribute.Padding = New System.Windows.Forms.Padding(3)
        Me.lblTotal_Distribute.Size = New System.Drawing.Size(100, 20)
        Me.lblTotal_Distribute.TabIndex = 355
        Me.lblTotal_Distribute.Text = "0"
        Me.lblTotal_Distribute.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnProcess
        '
        Me.btnProcess.BackColor = System.Drawing.SystemColors.Control
        Me.btnProcess.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnProcess.FlatAppearance.BorderSize = 2
        Me.btnProcess.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.btnProcess.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnProcess.Location = New System.Drawing.Point(809, 21)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(93, 27)
        Me.btnProcess.TabIndex = 0
        Me.btnProcess.Text = "P&rocess"
        Me.btnProcess.UseVisualStyleBackColor = False
        '
        'dtMonthEndDate
        '
        Me.dtMonthEndDate.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtMonthEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMonthEndDate.Location = New System.Drawing.Point(809, 166)
        Me.dtMonthEndDate.Name = "dtMonthEndDate"
        Me.dtMonthEndDate.Size = New System.Drawing.Size(117, 22)
        Me.dtMonthEndDate.TabIndex = 319
        Me.dtMonthEndDate.Visible = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(806, 143)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 13)
        Me.Label5.TabIndex = 320
        Me.Label5.Text = "Month to Compute"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Visible = False
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(17, 113)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(117, 13)
        Me.Label12.TabIndex = 349
        Me.Label12.Text = "PatRef Payable (DR)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPatRefPayable
        '
        Me.cboPatRefPayable.BackColor = System.Drawing.Color.White
        Me.cboPatRefPayable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPatRefPayable.FormattingEnabled = True
        Me.cboPatRefPayable.Location = New System.Drawing.Point(140, 110)
        Me.cboPatRefPayable.Name = "cboPatRefPayable"
        Me.cboPatRefPayable.Size = New System.Drawing.Size(237, 21)
        Me.cboPatRefPayable.TabIndex = 348
        '
        'btnPrint
        '
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrint.Location = New System.Drawing.Point(809, 56)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(93, 27)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(17, 136)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(117, 13)
        Me.Label13.TabIndex = 369
        Me.Label13.Text = "Share 1 (CR)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboShare1
        '
        Me.cboShare1.BackColor = System.Drawing.Color.White
        Me.cboShare1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShare1.FormattingEnabled = True
        Me.cboShare1.Location = New System.Drawing.Point(140, 133)
        Me.cboShare1.Name = "cboShare1"
        Me.cboShare1.Size = New System.Drawing.Size(237, 21)
        Me.cboShare1.TabIndex = 371
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(5, 70)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(117, 13)
        Me.Label18.TabIndex = 372
        Me.Label18.Text = "Entry:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Controls.Add(Me.RadioButtonCode, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.RadioButtonName, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(593, 147)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(93, 68)
        Me.TableLayoutPanel2.TabIndex = 378
        '
        'RadioButtonCode
        '
        Me.RadioButtonCode.AutoSize = True
        Me.RadioButtonCode.Checked = True
        Me.RadioButtonCode.Location = New System.Drawing.Point(3, 23)
        Me.RadioButtonCode.Name = "RadioButtonCode"
        Me.RadioButtonCode.Size = New System.Drawing.Size(65, 17)
        Me.RadioButtonCode.TabIndex = 0
        Me.RadioButtonCode.TabStop = True
        Me.RadioButtonCode.Text = "By Code"
        Me.RadioButtonCode.UseVisualStyleBackColor = True
        '
        'RadioButtonName
        '
        Me.RadioButtonName.AutoSize = True
        Me.RadioButtonName.Location = New System.Drawing.Point(3, 46)
        Me.RadioButtonName.Name = "RadioButtonName"
        Me.RadioButtonName.Size = New System.Drawing.Size(67, 17)
        Me.RadioButtonName.TabIndex = 1
        Me.RadioButtonName.Text = "by Name"
        Me.RadioButtonName.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Sort by:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(17, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 13)
        Me.Label2.TabIndex = 382
        Me.Label2.Text = "Dividend Payable (DR)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboDividendPayable
        '
        Me.cboDividendPayable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDividendPayable.FormattingEnabled = True
        Me.cboDividendPayable.Location = New System.Drawing.Point(140, 88)
        Me.cboDividendPayable.Name = "cboDividendPayable"
        Me.cboDividendPayable.Size = New System.Drawing.Size(237, 21)
        Me.cboDividendPayable.TabIndex = 383
        '
        'TextBoxDividendNumber
        '
        Me.TextBoxDividendNumber.Location = New System.Drawing.Point(593, 117)
        Me.TextBoxDividendNumber.Name = "TextBoxDividendNumber"
        Me.TextBoxDividendNumber.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxDividendNumber.TabIndex = 384
        '
        'TextBoxPatrefNumber
        '
        Me.TextBoxPatrefNumber.Location = New System.Drawing.Point(699, 116)
        Me.TextBoxPatrefNumber.Name = "TextBoxPatrefNumber"
        Me.TextBoxPatrefNumber.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxPatrefNumber.TabIndex = 385
        '
        'ButtonSelectDividend
        '
        Me.ButtonSelectDividend.Location = New System.Drawing.Point(593, 88)
        Me.ButtonSelectDividend.Name = "ButtonSelectDividend"
        Me.ButtonSelectDividend.Size = New System.Drawing.Size(100, 23)
        Me.ButtonSelectDividend.TabIndex = 386
        Me.ButtonSelectDividend.Text = "Select Dividend"
        Me.ButtonSelectDividend.UseVisualStyleBackColor = True
        '
        'ButtonSelectPatref
        '
        Me.ButtonSelectPatref.Location = New System.Drawing.Point(699, 87)
        Me.ButtonSelectPatref.Name = "ButtonSelectPatref"
        Me.ButtonSelectPatref.Size = New System.Drawing.Size(100, 23)
        Me.ButtonSelectPatref.TabIndex = 387
        Me.ButtonSelectPatref.Text = "Select Patref"
        Me.ButtonSelectPatref.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBoxShareBalance)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.ComboBoxNoMortuary)
        Me.GroupBox1.Controls.Add(Me.TextBoxAnniversary)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.ComboBoxClientType)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.TextBoxShareRetention)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.TextBoxSeniorAmount)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.TextBoxDamayanAmount)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.dtMonthEndDate)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.cboSavingsDeposit)
        Me.GroupBox1.Controls.Add(Me.cboMortuary)
        Me.GroupBox1.Controls.Add(Me.cboShare2)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ButtonSelectPatref)
        Me.GroupBox1.Controls.Add(Me.ButtonSelectDividend)
        Me.GroupBox1.Controls.Add(Me.TextBoxPatrefNumber)
        Me.GroupBox1.Controls.Add(Me.TextBoxDividendNumber)
        Me.GroupBox1.Controls.Add(Me.cboDividendPayable)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.cboShare1)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.btnPrint)
        Me.GroupBox1.Controls.Add(Me.cboPatRefPayable)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.btnProcess)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 245)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(952, 227)
        Me.GroupBox1.TabIndex = 368
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Distribution Parameters"
        '
        'TextBoxShareBalance
        '
        Me.TextBoxShareBalance.Location = New System.Drawing.Point(387, 129)
        Me.TextBoxShareBalance.MaxLength = 10
        Me.TextBoxShareBalance.Name = "TextBoxShareBalance"
        Me.TextBoxShareBalance.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxShareBalance.TabIndex = 410
        Me.TextBoxShareBalance.Text = "5000.00"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(384, 110)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(128, 13)
        Me.Label23.TabIndex = 409
        Me.Label23.Text = "No Mortuary (Basis):"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxNoMortuary
        '
        Me.ComboBoxNoMortuary.BackColor = System.Drawing.Color.White
        Me.ComboBoxNoMortuary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxNoMortuary.FormattingEnabled = True
        Me.ComboBoxNoMortuary.Location = New System.Drawing.Point(383, 155)
        Me.ComboBoxNoMortuary.Name = "ComboBoxNoMortuary"
        Me.ComboBoxNoMortuary.Size = New System.Drawing.Size(178, 21)
        Me.ComboBoxNoMortuary.TabIndex = 408
        '
        'TextBoxAnniversary
        '
        Me.TextBoxAnniversary.Location = New System.Drawing.Point(699, 28)
        Me.TextBoxAnniversary.MaxLength = 6
        Me.TextBoxAnniversary.Name = "TextBoxAnniversary"
        Me.TextBoxAnniversary.Size = New System.Drawing.Size(53, 20)
        Me.TextBoxAnniversary.TabIndex = 407
        Me.TextBoxAnniversary.Text = "1st"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(600, 31)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(93, 13)
        Me.Label22.TabIndex = 406
        Me.Label22.Text = "Anniversary:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(384, 31)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(15, 13)
        Me.Label21.TabIndex = 405
        Me.Label21.Text = "%"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxClientType
        '
        Me.ComboBoxClientType.BackColor = System.Drawing.Color.White
        Me.ComboBoxClientType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxClientType.FormattingEnabled = True
        Me.ComboBoxClientType.Location = New System.Drawing.Point(315, 52)
        Me.ComboBoxClientType.Name = "ComboBoxClientType"
        Me.ComboBoxClientType.Size = New System.Drawing.Size(178, 21)
        Me.ComboBoxClientType.TabIndex = 404
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(219, 52)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(93, 13)
        Me.Label20.TabIndex = 403
        Me.Label20.Text = "Senior Type:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxShareRetention
        '
        Me.TextBoxShareRetention.Location = New System.Drawing.Point(315, 28)
        Me.TextBoxShareRetention.MaxLength = 5
        Me.TextBoxShareRetention.Name = "TextBoxShareRetention"
        Me.TextBoxShareRetention.Size = New System.Drawing.Size(67, 20)
        Me.TextBoxShareRetention.TabIndex = 402
        Me.TextBoxShareRetention.Text = "35"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(219, 31)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(93, 13)
        Me.Label16.TabIndex = 401
        Me.Label16.Text = "Share Retention:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxSeniorAmount
        '
        Me.TextBoxSeniorAmount.Location = New System.Drawing.Point(140, 49)
        Me.TextBoxSeniorAmount.MaxLength = 4
        Me.TextBoxSeniorAmount.Name = "TextBoxSeniorAmount"
        Me.TextBoxSeniorAmount.Size = New System.Drawing.Size(67, 20)
        Me.TextBoxSeniorAmount.TabIndex = 400
        Me.TextBoxSeniorAmount.Text = "90.00"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(17, 49)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(117, 13)
        Me.Label19.TabIndex = 399
        Me.Label19.Text = "Senior Amount:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxDamayanAmount
        '
        Me.TextBoxDamayanAmount.Location = New System.Drawing.Point(140, 28)
        Me.TextBoxDamayanAmount.MaxLength = 4
        Me.TextBoxDamayanAmount.Name = "TextBoxDamayanAmount"
        Me.TextBoxDamayanAmount.Size = New System.Drawing.Size(67, 20)
        Me.TextBoxDamayanAmount.TabIndex = 398
        Me.TextBoxDamayanAmount.Text = "250.00"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(17, 31)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(117, 13)
        Me.Label17.TabIndex = 397
        Me.Label17.Text = "Damayan Amount:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboSavingsDeposit
        '
        Me.cboSavingsDeposit.BackColor = System.Drawing.Color.White
        Me.cboSavingsDeposit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSavingsDeposit.FormattingEnabled = True
        Me.cboSavingsDeposit.Location = New System.Drawing.Point(140, 199)
        Me.cboSavingsDeposit.Name = "cboSavingsDeposit"
        Me.cboSavingsDeposit.Size = New System.Drawing.Size(237, 21)
        Me.cboSavingsDeposit.TabIndex = 394
        '
        'cboMortuary
        '
        Me.cboMortuary.BackColor = System.Drawing.Color.White
        Me.cboMortuary.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMortuary.FormattingEnabled = True
        Me.cboMortuary.Location = New System.Drawing.Point(140, 177)
        Me.cboMortuary.Name = "cboMortuary"
        Me.cboMortuary.Size = New System.Drawing.Size(237, 21)
        Me.cboMortuary.TabIndex = 393
        '
        'cboShare2
        '
        Me.cboShare2.BackColor = System.Drawing.Color.White
        Me.cboShare2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShare2.FormattingEnabled = True
        Me.cboShare2.Location = New System.Drawing.Point(140, 155)
        Me.cboShare2.Name = "cboShare2"
        Me.cboShare2.Size = New System.Drawing.Size(237, 21)
        Me.cboShare2.TabIndex = 392
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(17, 202)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(117, 13)
        Me.Label15.TabIndex = 391
        Me.Label15.Text = "Savings Deposit (CR)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(17, 180)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(117, 13)
        Me.Label14.TabIndex = 390
        Me.Label14.Text = "Mortuary (CR)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(17, 158)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(117, 13)
        Me.Label7.TabIndex = 389
        Me.Label7.Text = "Share 2 (CR)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(5, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 13)
        Me.Label6.TabIndex = 388
        Me.Label6.Text = "Damayan:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "client_code"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "account_name"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 200
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "dividend"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "n2"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn3.HeaderText = "Dividend"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "patref"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "n2"
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn4.HeaderText = "PatRef"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "total_distribute"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "n2"
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn5.HeaderText = "Total Amount"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "idclient"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "n2"
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn6.HeaderText = "idclient"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "total_distribute"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "n2"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn7.HeaderText = "Total Amount"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "retention"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "n2"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn8.HeaderText = "Retention"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 80
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "damayan"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "n2"
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn9.HeaderText = "Less Mortuary"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 80
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "net_amount"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "n2"
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewTextBoxColumn10.HeaderText = "Net Amount"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 80
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "idclient"
        Me.DataGridViewTextBoxColumn11.HeaderText = "idclient"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Visible = False
        '
        'frmDividendPatRef_Distribute2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.btnDone
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.lblNumberItems)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmDividendPatRef_Distribute2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Distribute Dividend - PatRef 2"
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
