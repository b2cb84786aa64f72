<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatchPayment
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
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBatchPayment))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.client_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl4_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bankname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bank_account = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.check_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.check_number = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.check_amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.principal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.interest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.service_fee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.total_amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.difference = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idpdc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idloan1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idbank = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pay_no = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idclient_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idclient = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.diminishing = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBoxBank = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxLoan = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePickerPDCDate = New System.Windows.Forms.DateTimePicker()
        Me.CheckBoxAllType = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBoxAllClient_Type = New System.Windows.Forms.CheckBox()
        Me.ComboBoxClient_Type = New System.Windows.Forms.ComboBox()
        Me.CheckBoxAllBank = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAllDates = New System.Windows.Forms.CheckBox()
        Me.ButtonShowPDC = New System.Windows.Forms.Button()
        Me.TextBoxORDocNum = New System.Windows.Forms.TextBox()
        Me.ButtonSelectDocNum = New System.Windows.Forms.Button()
        Me.ButtonPrintPDCList = New System.Windows.Forms.Button()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.ComboBoxCollector = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DateTimePickerPDCDate2 = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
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
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxTotalCheckAmount = New System.Windows.Forms.TextBox()
        Me.TextBoxTotalPrincipal = New System.Windows.Forms.TextBox()
        Me.TextBoxTotalService = New System.Windows.Forms.TextBox()
        Me.TextBoxTotalInterest = New System.Windows.Forms.TextBox()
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
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridView1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigator1, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1042, 473)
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
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 409)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1036, 61)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(913, 13)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 35)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(807, 13)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(100, 35)
        Me.ButtonSave.TabIndex = 1
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        Me.ButtonSave.Visible = False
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
        Me.LabelTitle.Size = New System.Drawing.Size(1042, 35)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Batch PDC Payment"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle40
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.client_code, Me.account_name, Me.gl4_name, Me.doc_num, Me.bankname, Me.bank_account, Me.check_date, Me.check_number, Me.check_amount, Me.principal, Me.interest, Me.service_fee, Me.total_amount, Me.difference, Me.idpdc, Me.idloan1, Me.idbank, Me.pay_no, Me.idclient_type, Me.idclient, Me.idgl4, Me.diminishing})
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle39
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(6, 38)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(6, 3, 6, 3)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.Size = New System.Drawing.Size(1030, 113)
        Me.DataGridView1.TabIndex = 2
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
        Me.gl4_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gl4_name.DataPropertyName = "gl4_name"
        Me.gl4_name.HeaderText = "Loan"
        Me.gl4_name.Name = "gl4_name"
        Me.gl4_name.ReadOnly = True
        '
        'doc_num
        '
        Me.doc_num.DataPropertyName = "doc_num"
        Me.doc_num.HeaderText = "Reference"
        Me.doc_num.Name = "doc_num"
        Me.doc_num.ReadOnly = True
        '
        'bankname
        '
        Me.bankname.DataPropertyName = "bankname"
        Me.bankname.HeaderText = "Bank"
        Me.bankname.Name = "bankname"
        Me.bankname.ReadOnly = True
        '
        'bank_account
        '
        Me.bank_account.DataPropertyName = "bank_account"
        Me.bank_account.HeaderText = "Bank Account"
        Me.bank_account.Name = "bank_account"
        Me.bank_account.ReadOnly = True
        '
        'check_date
        '
        Me.check_date.DataPropertyName = "check_date"
        DataGridViewCellStyle5.Format = "d"
        Me.check_date.DefaultCellStyle = DataGridViewCellStyle5
        Me.check_date.HeaderText = "Check Date"
        Me.check_date.Name = "check_date"
        Me.check_date.ReadOnly = True
        '
        'check_number
        '
        Me.check_number.DataPropertyName = "check_number"
        Me.check_number.HeaderText = "Check Number"
        Me.check_number.Name = "check_number"
        Me.check_number.ReadOnly = True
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
        Me.check_amount.Width = 120
        '
        'principal
        '
        Me.principal.DataPropertyName = "principal"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "n2"
        Me.principal.DefaultCellStyle = DataGridViewCellStyle7
        Me.principal.HeaderText = "Principal"
        Me.principal.Name = "principal"
        Me.principal.ReadOnly = True
        Me.principal.Width = 120
        '
        'interest
        '
        Me.interest.DataPropertyName = "interest"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "n2"
        Me.interest.DefaultCellStyle = DataGridViewCellStyle8
        Me.interest.HeaderText = "Interest"
        Me.interest.Name = "interest"
        Me.interest.ReadOnly = True
        Me.interest.Width = 120
        '
        'service_fee
        '
        Me.service_fee.DataPropertyName = "service_fee"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "n2"
        Me.service_fee.DefaultCellStyle = DataGridViewCellStyle9
        Me.service_fee.HeaderText = "Service Fee"
        Me.service_fee.Name = "service_fee"
        Me.service_fee.ReadOnly = True
        Me.service_fee.Width = 120
        '
        'total_amount
        '
        Me.total_amount.DataPropertyName = "total_amount"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "n2"
        Me.total_amount.DefaultCellStyle = DataGridViewCellStyle10
        Me.total_amount.HeaderText = "Total Amount"
        Me.total_amount.Name = "total_amount"
        Me.total_amount.ReadOnly = True
        Me.total_amount.Visible = False
        '
        'difference
        '
        Me.difference.DataPropertyName = "difference"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "n2"
        Me.difference.DefaultCellStyle = DataGridViewCellStyle12
        Me.difference.HeaderText = "Difference"
        Me.difference.Name = "difference"
        Me.difference.ReadOnly = True
        Me.difference.Visible = False
        '
        'idpdc
        '
        Me.idpdc.DataPropertyName = "idpdc"
        Me.idpdc.HeaderText = "idpdc"
        Me.idpdc.Name = "idpdc"
        Me.idpdc.ReadOnly = True
        Me.idpdc.Visible = False
        '
        'idloan1
        '
        Me.idloan1.DataPropertyName = "idloan"
        Me.idloan1.HeaderText = "idloan"
        Me.idloan1.Name = "idloan1"
        Me.idloan1.ReadOnly = True
        Me.idloan1.Visible = False
        '
        'idbank
        '
        Me.idbank.DataPropertyName = "idbank"
        Me.idbank.HeaderText = "idbank"
        Me.idbank.Name = "idbank"
        Me.idbank.ReadOnly = True
        Me.idbank.Visible = False
        '
        'pay_no
        '
        Me.pay_no.DataPropertyName = "pay_no"
        Me.pay_no.HeaderText = "pay_no"
        Me.pay_no.Name = "pay_no"
        Me.pay_no.ReadOnly = True
        Me.pay_no.Visible = False
        '
        'idclient_type
        '
        Me.idclient_type.DataPropertyName = "idclient_type"
        Me.idclient_type.HeaderText = "idclient_type"
        Me.idclient_type.Name = "idclient_type"
        Me.idclient_type.ReadOnly = True
        Me.idclient_type.Visible = False
        '
        'idclient
        '
        Me.idclient.DataPropertyName = "idclient"
        Me.idclient.HeaderText = "idclient"
        Me.idclient.Name = "idclient"
        Me.idclient.ReadOnly = True
        Me.idclient.Visible = False
        '
        'idgl4
        '
        Me.idgl4.DataPropertyName = "idgl4"
        Me.idgl4.HeaderText = "idgl4"
        Me.idgl4.Name = "idgl4"
        Me.idgl4.ReadOnly = True
        Me.idgl4.Visible = False
        '
        'diminishing
        '
        Me.diminishing.DataPropertyName = "diminishing"
        Me.diminishing.HeaderText = "diminishing"
        Me.diminishing.Name = "diminishing"
        Me.diminishing.ReadOnly = True
        Me.diminishing.Visible = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel3.ColumnCount = 8
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 125.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxBank, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxLoan, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.DateTimePickerPDCDate, 5, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBoxAllType, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBoxAllClient_Type, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxClient_Type, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBoxAllBank, 4, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBoxAllDates, 5, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonShowPDC, 5, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxORDocNum, 3, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonSelectDocNum, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonPrintPDCList, 4, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonPrint, 4, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxCollector, 3, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 2, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.DateTimePickerPDCDate2, 6, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonDelete, 2, 3)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 222)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 7
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1036, 181)
        Me.TableLayoutPanel3.TabIndex = 9
        '
        'ComboBoxBank
        '
        Me.ComboBoxBank.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxBank.FormattingEnabled = True
        Me.ComboBoxBank.Location = New System.Drawing.Point(592, 16)
        Me.ComboBoxBank.Name = "ComboBoxBank"
        Me.ComboBoxBank.Size = New System.Drawing.Size(150, 24)
        Me.ComboBoxBank.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(592, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Bank"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(436, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Loan Type"
        '
        'ComboBoxLoan
        '
        Me.ComboBoxLoan.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxLoan.FormattingEnabled = True
        Me.ComboBoxLoan.Location = New System.Drawing.Point(436, 16)
        Me.ComboBoxLoan.Name = "ComboBoxLoan"
        Me.ComboBoxLoan.Size = New System.Drawing.Size(150, 24)
        Me.ComboBoxLoan.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(748, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "PDC From Date"
        '
        'DateTimePickerPDCDate
        '
        Me.DateTimePickerPDCDate.CustomFormat = "MMM-dd-yyyy"
        Me.DateTimePickerPDCDate.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerPDCDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerPDCDate.Location = New System.Drawing.Point(748, 16)
        Me.DateTimePickerPDCDate.Name = "DateTimePickerPDCDate"
        Me.DateTimePickerPDCDate.Size = New System.Drawing.Size(140, 20)
        Me.DateTimePickerPDCDate.TabIndex = 8
        '
        'CheckBoxAllType
        '
        Me.CheckBoxAllType.AutoSize = True
        Me.CheckBoxAllType.Location = New System.Drawing.Point(436, 46)
        Me.CheckBoxAllType.Name = "CheckBoxAllType"
        Me.CheckBoxAllType.Size = New System.Drawing.Size(96, 17)
        Me.CheckBoxAllType.TabIndex = 9
        Me.CheckBoxAllType.Text = "All Loan Types"
        Me.CheckBoxAllType.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(280, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Client Type"
        '
        'CheckBoxAllClient_Type
        '
        Me.CheckBoxAllClient_Type.AutoSize = True
        Me.CheckBoxAllClient_Type.Location = New System.Drawing.Point(280, 46)
        Me.CheckBoxAllClient_Type.Name = "CheckBoxAllClient_Type"
        Me.CheckBoxAllClient_Type.Size = New System.Drawing.Size(98, 17)
        Me.CheckBoxAllClient_Type.TabIndex = 12
        Me.CheckBoxAllClient_Type.Text = "All Client Types"
        Me.CheckBoxAllClient_Type.UseVisualStyleBackColor = True
        '
        'ComboBoxClient_Type
        '
        Me.ComboBoxClient_Type.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxClient_Type.FormattingEnabled = True
        Me.ComboBoxClient_Type.Location = New System.Drawing.Point(280, 16)
        Me.ComboBoxClient_Type.Name = "ComboBoxClient_Type"
        Me.ComboBoxClient_Type.Size = New System.Drawing.Size(150, 24)
        Me.ComboBoxClient_Type.TabIndex = 13
        '
        'CheckBoxAllBank
        '
        Me.CheckBoxAllBank.AutoSize = True
        Me.CheckBoxAllBank.Location = New System.Drawing.Point(592, 46)
        Me.CheckBoxAllBank.Name = "CheckBoxAllBank"
        Me.CheckBoxAllBank.Size = New System.Drawing.Size(70, 17)
        Me.CheckBoxAllBank.TabIndex = 14
        Me.CheckBoxAllBank.Text = "All Banks"
        Me.CheckBoxAllBank.UseVisualStyleBackColor = True
        '
        'CheckBoxAllDates
        '
        Me.CheckBoxAllDates.AutoSize = True
        Me.CheckBoxAllDates.Location = New System.Drawing.Point(748, 46)
        Me.CheckBoxAllDates.Name = "CheckBoxAllDates"
        Me.CheckBoxAllDates.Size = New System.Drawing.Size(68, 17)
        Me.CheckBoxAllDates.TabIndex = 15
        Me.CheckBoxAllDates.Text = "All Dates"
        Me.CheckBoxAllDates.UseVisualStyleBackColor = True
        '
        'ButtonShowPDC
        '
        Me.ButtonShowPDC.Location = New System.Drawing.Point(748, 106)
        Me.ButtonShowPDC.Name = "ButtonShowPDC"
        Me.ButtonShowPDC.Size = New System.Drawing.Size(140, 23)
        Me.ButtonShowPDC.TabIndex = 6
        Me.ButtonShowPDC.Text = "Show PDC"
        Me.ButtonShowPDC.UseVisualStyleBackColor = True
        '
        'TextBoxORDocNum
        '
        Me.TextBoxORDocNum.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxORDocNum.Location = New System.Drawing.Point(436, 106)
        Me.TextBoxORDocNum.Name = "TextBoxORDocNum"
        Me.TextBoxORDocNum.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxORDocNum.TabIndex = 17
        '
        'ButtonSelectDocNum
        '
        Me.ButtonSelectDocNum.Location = New System.Drawing.Point(280, 106)
        Me.ButtonSelectDocNum.Name = "ButtonSelectDocNum"
        Me.ButtonSelectDocNum.Size = New System.Drawing.Size(150, 23)
        Me.ButtonSelectDocNum.TabIndex = 19
        Me.ButtonSelectDocNum.Text = "Post to OR"
        Me.ButtonSelectDocNum.UseVisualStyleBackColor = True
        '
        'ButtonPrintPDCList
        '
        Me.ButtonPrintPDCList.Location = New System.Drawing.Point(592, 106)
        Me.ButtonPrintPDCList.Name = "ButtonPrintPDCList"
        Me.ButtonPrintPDCList.Size = New System.Drawing.Size(150, 23)
        Me.ButtonPrintPDCList.TabIndex = 20
        Me.ButtonPrintPDCList.Text = "Print PDC List"
        Me.ButtonPrintPDCList.UseVisualStyleBackColor = True
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Location = New System.Drawing.Point(592, 135)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(150, 23)
        Me.ButtonPrint.TabIndex = 16
        Me.ButtonPrint.Text = "Print"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'ComboBoxCollector
        '
        Me.ComboBoxCollector.FormattingEnabled = True
        Me.ComboBoxCollector.Location = New System.Drawing.Point(436, 135)
        Me.ComboBoxCollector.Name = "ComboBoxCollector"
        Me.ComboBoxCollector.Size = New System.Drawing.Size(150, 21)
        Me.ComboBoxCollector.TabIndex = 21
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(280, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 29)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Collector"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DateTimePickerPDCDate2
        '
        Me.DateTimePickerPDCDate2.CustomFormat = "MMM-dd-yyyy"
        Me.DateTimePickerPDCDate2.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerPDCDate2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerPDCDate2.Location = New System.Drawing.Point(894, 16)
        Me.DateTimePickerPDCDate2.Name = "DateTimePickerPDCDate2"
        Me.DateTimePickerPDCDate2.Size = New System.Drawing.Size(119, 20)
        Me.DateTimePickerPDCDate2.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(894, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "PDC To Date"
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Location = New System.Drawing.Point(280, 69)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(150, 31)
        Me.ButtonDelete.TabIndex = 25
        Me.ButtonDelete.Text = "Delete Item"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigator1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabelSearch, Me.ToolStripTextBoxSearch, Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.ToolStripProgressBar1})
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 194)
        Me.BindingNavigator1.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigator1.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigator1.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigator1.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator1.Size = New System.Drawing.Size(1042, 25)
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
        'ToolStripLabelSearch
        '
        Me.ToolStripLabelSearch.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripLabelSearch.ForeColor = System.Drawing.Color.SteelBlue
        Me.ToolStripLabelSearch.Name = "ToolStripLabelSearch"
        Me.ToolStripLabelSearch.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.ToolStripLabelSearch.Size = New System.Drawing.Size(66, 22)
        Me.ToolStripLabelSearch.Text = "Search"
        '
        'ToolStripTextBoxSearch
        '
        Me.ToolStripTextBoxSearch.Name = "ToolStripTextBoxSearch"
        Me.ToolStripTextBoxSearch.Size = New System.Drawing.Size(100, 25)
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
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.AutoSize = False
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(200, 10)
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 6
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxTotalCheckAmount, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxTotalPrincipal, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxTotalService, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxTotalInterest, 3, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 157)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1036, 34)
        Me.TableLayoutPanel4.TabIndex = 10
        '
        'TextBoxTotalCheckAmount
        '
        Me.TextBoxTotalCheckAmount.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalCheckAmount.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalCheckAmount.Location = New System.Drawing.Point(635, 3)
        Me.TextBoxTotalCheckAmount.Name = "TextBoxTotalCheckAmount"
        Me.TextBoxTotalCheckAmount.ReadOnly = True
        Me.TextBoxTotalCheckAmount.Size = New System.Drawing.Size(90, 20)
        Me.TextBoxTotalCheckAmount.TabIndex = 0
        Me.TextBoxTotalCheckAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalPrincipal
        '
        Me.TextBoxTotalPrincipal.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalPrincipal.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalPrincipal.Location = New System.Drawing.Point(731, 3)
        Me.TextBoxTotalPrincipal.Name = "TextBoxTotalPrincipal"
        Me.TextBoxTotalPrincipal.ReadOnly = True
        Me.TextBoxTotalPrincipal.Size = New System.Drawing.Size(90, 20)
        Me.TextBoxTotalPrincipal.TabIndex = 1
        Me.TextBoxTotalPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalService
        '
        Me.TextBoxTotalService.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalService.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalService.Location = New System.Drawing.Point(923, 3)
        Me.TextBoxTotalService.Name = "TextBoxTotalService"
        Me.TextBoxTotalService.ReadOnly = True
        Me.TextBoxTotalService.Size = New System.Drawing.Size(90, 20)
        Me.TextBoxTotalService.TabIndex = 3
        Me.TextBoxTotalService.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalInterest
        '
        Me.TextBoxTotalInterest.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalInterest.Font = New System.Drawing.Font("Trebuchet MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalInterest.Location = New System.Drawing.Point(827, 3)
        Me.TextBoxTotalInterest.Name = "TextBoxTotalInterest"
        Me.TextBoxTotalInterest.ReadOnly = True
        Me.TextBoxTotalInterest.Size = New System.Drawing.Size(90, 20)
        Me.TextBoxTotalInterest.TabIndex = 2
        Me.TextBoxTotalInterest.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "client_code"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "account_name"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "gl4_name"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Loan"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "bank_name"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Bank"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "bank_account"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Bank Account"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "check_date"
        DataGridViewCellStyle1.Format = "d"
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn6.HeaderText = "Check Date"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "check_number"
        DataGridViewCellStyle2.Format = "d"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn7.HeaderText = "Check Number"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "principal"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "n2"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn8.HeaderText = "Principal"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "interest"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "n2"
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn9.HeaderText = "Interest"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 120
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "service_fee"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "n2"
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn10.HeaderText = "Service Fee"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 120
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "check_amount"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "n2"
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn11.HeaderText = "Check Amount"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Visible = False
        Me.DataGridViewTextBoxColumn11.Width = 120
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "idpdc"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "n2"
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn12.HeaderText = "idpdc"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Visible = False
        Me.DataGridViewTextBoxColumn12.Width = 120
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "idloan"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "n2"
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn13.HeaderText = "idloan"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Visible = False
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "idbank"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "n2"
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn14.HeaderText = "idbank"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Visible = False
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "pay_no"
        Me.DataGridViewTextBoxColumn15.HeaderText = "pay_no"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.Visible = False
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "idclient_type"
        Me.DataGridViewTextBoxColumn16.HeaderText = "idclient_type"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Visible = False
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "idclient"
        Me.DataGridViewTextBoxColumn17.HeaderText = "idclient"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Visible = False
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "idgl4"
        Me.DataGridViewTextBoxColumn18.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Visible = False
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "diminishing"
        Me.DataGridViewTextBoxColumn19.HeaderText = "diminishing"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Visible = False
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "diminishing"
        Me.DataGridViewTextBoxColumn20.HeaderText = "diminishing"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Visible = False
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "idgl4"
        Me.DataGridViewTextBoxColumn21.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Visible = False
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "diminishing"
        Me.DataGridViewTextBoxColumn22.HeaderText = "diminishing"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.Visible = False
        '
        'frmBatchPayment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1042, 473)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmBatchPayment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Batch PDC Payment"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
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
    Friend WithEvents ToolStripLabelSearch As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripTextBoxSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ComboBoxBank As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxLoan As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonShowPDC As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerPDCDate As System.Windows.Forms.DateTimePicker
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
    Friend WithEvents CheckBoxAllType As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxAllClient_Type As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxClient_Type As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxAllBank As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxAllDates As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBoxTotalCheckAmount As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTotalPrincipal As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxTotalInterest As System.Windows.Forms.TextBox
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
    Friend WithEvents TextBoxORDocNum As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSelectDocNum As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextBoxTotalService As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonPrintPDCList As System.Windows.Forms.Button
    Friend WithEvents ComboBoxCollector As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents client_code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bankname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bank_account As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_number As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents check_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents principal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_fee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents difference As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idpdc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idbank As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pay_no As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idclient_type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idclient As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents diminishing As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateTimePickerPDCDate2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
End Class
