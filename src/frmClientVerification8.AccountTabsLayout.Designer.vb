Partial Class frmClientVerification8
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle82 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle84 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle85 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle86 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle87 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle88 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle89 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle90 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle91 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle92 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle93 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle94 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonPrintLoanHistory, 0, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 350)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(961, 41)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'TextBoxLineNumberLoanHistory
        '
        Me.TextBoxLineNumberLoanHistory.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLineNumberLoanHistory.Location = New System.Drawing.Point(445, 3)
        Me.TextBoxLineNumberLoanHistory.MaxLength = 2
        Me.TextBoxLineNumberLoanHistory.Name = "TextBoxLineNumberLoanHistory"
        Me.TextBoxLineNumberLoanHistory.Size = New System.Drawing.Size(44, 24)
        Me.TextBoxLineNumberLoanHistory.TabIndex = 0
        Me.TextBoxLineNumberLoanHistory.Text = "1"
        Me.TextBoxLineNumberLoanHistory.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(496, 4)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Line Number"
        '
        'ButtonPrintLedgerLoan2
        '
        Me.ButtonPrintLedgerLoan2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPrintLedgerLoan2.Location = New System.Drawing.Point(570, 3)
        Me.ButtonPrintLedgerLoan2.Name = "ButtonPrintLedgerLoan2"
        Me.ButtonPrintLedgerLoan2.Size = New System.Drawing.Size(171, 35)
        Me.ButtonPrintLedgerLoan2.TabIndex = 2
        Me.ButtonPrintLedgerLoan2.Text = "Ledger"
        Me.ButtonPrintLedgerLoan2.UseVisualStyleBackColor = True
        '
        'ButtonPassbookLoanCustom2
        '
        Me.ButtonPassbookLoanCustom2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPassbookLoanCustom2.Location = New System.Drawing.Point(747, 3)
        Me.ButtonPassbookLoanCustom2.Name = "ButtonPassbookLoanCustom2"
        Me.ButtonPassbookLoanCustom2.Size = New System.Drawing.Size(171, 35)
        Me.ButtonPassbookLoanCustom2.TabIndex = 1
        Me.ButtonPassbookLoanCustom2.Text = "Print Passbook"
        Me.ButtonPassbookLoanCustom2.UseVisualStyleBackColor = True
        '
        'ButtonPrintLoanHistory
        '
        Me.ButtonPrintLoanHistory.Location = New System.Drawing.Point(3, 3)
        Me.ButtonPrintLoanHistory.Name = "ButtonPrintLoanHistory"
        Me.ButtonPrintLoanHistory.Size = New System.Drawing.Size(105, 30)
        Me.ButtonPrintLoanHistory.TabIndex = 5
        Me.ButtonPrintLoanHistory.Text = "Print Passbook-F8"
        Me.ButtonPrintLoanHistory.UseVisualStyleBackColor = True
        Me.ButtonPrintLoanHistory.Visible = False
        '
        'TableLayoutPanelLoanHistory
        '
        Me.TableLayoutPanelLoanHistory.AutoSize = True
        Me.TableLayoutPanelLoanHistory.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelLoanHistory.ColumnCount = 6
        Me.TableLayoutPanelLoanHistory.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.TableLayoutPanelLoanHistory.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanelLoanHistory.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelLoanHistory.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelLoanHistory.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelLoanHistory.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLoanHistory.Controls.Add(Me.TextBoxServiceBalance2, 4, 0)
        Me.TableLayoutPanelLoanHistory.Controls.Add(Me.TextBoxInterestBalance2, 3, 0)
        Me.TableLayoutPanelLoanHistory.Controls.Add(Me.TextBoxPrincipalBalance2, 2, 0)
        Me.TableLayoutPanelLoanHistory.Controls.Add(Me.Label18, 1, 0)
        Me.TableLayoutPanelLoanHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelLoanHistory.Location = New System.Drawing.Point(3, 325)
        Me.TableLayoutPanelLoanHistory.Name = "TableLayoutPanelLoanHistory"
        Me.TableLayoutPanelLoanHistory.RowCount = 1
        Me.TableLayoutPanelLoanHistory.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLoanHistory.Size = New System.Drawing.Size(955, 22)
        Me.TableLayoutPanelLoanHistory.TabIndex = 3
        '
        'TextBoxServiceBalance2
        '
        Me.TextBoxServiceBalance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.TextBoxServiceBalance2.Location = New System.Drawing.Point(517, 1)
        Me.TextBoxServiceBalance2.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBoxServiceBalance2.Name = "TextBoxServiceBalance2"
        Me.TextBoxServiceBalance2.Size = New System.Drawing.Size(75, 20)
        Me.TextBoxServiceBalance2.TabIndex = 0
        Me.TextBoxServiceBalance2.TabStop = False
        Me.TextBoxServiceBalance2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxInterestBalance2
        '
        Me.TextBoxInterestBalance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.TextBoxInterestBalance2.Location = New System.Drawing.Point(435, 1)
        Me.TextBoxInterestBalance2.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBoxInterestBalance2.Name = "TextBoxInterestBalance2"
        Me.TextBoxInterestBalance2.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxInterestBalance2.TabIndex = 1
        Me.TextBoxInterestBalance2.TabStop = False
        Me.TextBoxInterestBalance2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxPrincipalBalance2
        '
        Me.TextBoxPrincipalBalance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.TextBoxPrincipalBalance2.Location = New System.Drawing.Point(351, 1)
        Me.TextBoxPrincipalBalance2.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBoxPrincipalBalance2.Name = "TextBoxPrincipalBalance2"
        Me.TextBoxPrincipalBalance2.Size = New System.Drawing.Size(82, 20)
        Me.TextBoxPrincipalBalance2.TabIndex = 2
        Me.TextBoxPrincipalBalance2.TabStop = False
        Me.TextBoxPrincipalBalance2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(303, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(36, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Totals"
        '
        'TabPageDebitAccounts
        '
        Me.TabPageDebitAccounts.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageDebitAccounts.Controls.Add(Me.TableLayoutPanelDebitAccounts)
        Me.TabPageDebitAccounts.Location = New System.Drawing.Point(4, 34)
        Me.TabPageDebitAccounts.Name = "TabPageDebitAccounts"
        Me.TabPageDebitAccounts.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDebitAccounts.Size = New System.Drawing.Size(967, 397)
        Me.TabPageDebitAccounts.TabIndex = 9
        Me.TabPageDebitAccounts.Text = "Debit Accounts"
        Me.TabPageDebitAccounts.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelDebitAccounts
        '
        Me.TableLayoutPanelDebitAccounts.ColumnCount = 1
        Me.TableLayoutPanelDebitAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDebitAccounts.Controls.Add(Me.DataGridViewDebitAccounts, 0, 0)
        Me.TableLayoutPanelDebitAccounts.Controls.Add(Me.DataGridViewDebitAccountsDetails, 0, 1)
        Me.TableLayoutPanelDebitAccounts.Controls.Add(Me.TableLayoutPanel10, 0, 2)
        Me.TableLayoutPanelDebitAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDebitAccounts.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDebitAccounts.Name = "TableLayoutPanelDebitAccounts"
        Me.TableLayoutPanelDebitAccounts.RowCount = 3
        Me.TableLayoutPanelDebitAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDebitAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelDebitAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelDebitAccounts.Size = New System.Drawing.Size(961, 391)
        Me.TableLayoutPanelDebitAccounts.TabIndex = 0
        '
        'DataGridViewDebitAccounts
        '
        Me.DataGridViewDebitAccounts.AllowUserToAddRows = False
        Me.DataGridViewDebitAccounts.AllowUserToDeleteRows = False
        Me.DataGridViewDebitAccounts.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle76.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle76.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle76.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle76.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle76.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDebitAccounts.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle76
        Me.DataGridViewDebitAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDebitAccounts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.reference, Me.account, Me.gl4_code, Me.closed1, Me.idaccount_register, Me.idgl4})
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle77.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle77.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle77.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle77.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle77.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewDebitAccounts.DefaultCellStyle = DataGridViewCellStyle77
        Me.DataGridViewDebitAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDebitAccounts.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewDebitAccounts.Name = "DataGridViewDebitAccounts"
        Me.DataGridViewDebitAccounts.ReadOnly = True
        DataGridViewCellStyle78.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle78.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle78.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle78.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle78.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle78.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDebitAccounts.RowHeadersDefaultCellStyle = DataGridViewCellStyle78
        Me.DataGridViewDebitAccounts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewDebitAccounts.Size = New System.Drawing.Size(955, 172)
        Me.DataGridViewDebitAccounts.StandardTab = True
        Me.DataGridViewDebitAccounts.TabIndex = 0
        '
        'reference
        '
        Me.reference.DataPropertyName = "doc_num"
        Me.reference.HeaderText = "Reference"
        Me.reference.Name = "reference"
        Me.reference.ReadOnly = True
        '
        'account
        '
        Me.account.DataPropertyName = "short_name"
        Me.account.HeaderText = "Account"
        Me.account.Name = "account"
        Me.account.ReadOnly = True
        Me.account.Width = 150
        '
        'gl4_code
        '
        Me.gl4_code.DataPropertyName = "gl4_code"
        Me.gl4_code.HeaderText = "Code"
        Me.gl4_code.Name = "gl4_code"
        Me.gl4_code.ReadOnly = True
        Me.gl4_code.Width = 70
        '
        'closed1
        '
        Me.closed1.DataPropertyName = "closed"
        Me.closed1.HeaderText = "Closed"
        Me.closed1.Name = "closed1"
        Me.closed1.ReadOnly = True
        Me.closed1.Width = 50
        '
        'idaccount_register
        '
        Me.idaccount_register.DataPropertyName = "idaccount_register"
        Me.idaccount_register.HeaderText = "idaccount_register"
        Me.idaccount_register.Name = "idaccount_register"
        Me.idaccount_register.ReadOnly = True
        Me.idaccount_register.Visible = False
        '
        'idgl4
        '
        Me.idgl4.DataPropertyName = "idgl4"
        Me.idgl4.HeaderText = "idgl4"
        Me.idgl4.Name = "idgl4"
        Me.idgl4.ReadOnly = True
        Me.idgl4.Visible = False
        '
        'DataGridViewDebitAccountsDetails
        '
        Me.DataGridViewDebitAccountsDetails.AllowUserToAddRows = False
        Me.DataGridViewDebitAccountsDetails.AllowUserToDeleteRows = False
        Me.DataGridViewDebitAccountsDetails.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle79.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle79.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle79.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle79.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle79.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle79.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDebitAccountsDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle79
        Me.DataGridViewDebitAccountsDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDebitAccountsDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.date_debit, Me.doc_type, Me.doc_num, Me.debit, Me.credit, Me.balance, Me.check_in, Me.idtrandet})
        DataGridViewCellStyle80.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle80.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle80.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle80.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle80.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle80.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewDebitAccountsDetails.DefaultCellStyle = DataGridViewCellStyle80
        Me.DataGridViewDebitAccountsDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDebitAccountsDetails.Location = New System.Drawing.Point(3, 181)
        Me.DataGridViewDebitAccountsDetails.Name = "DataGridViewDebitAccountsDetails"
        Me.DataGridViewDebitAccountsDetails.ReadOnly = True
        DataGridViewCellStyle81.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle81.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle81.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle81.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle81.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle81.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDebitAccountsDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle81
        Me.DataGridViewDebitAccountsDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewDebitAccountsDetails.Size = New System.Drawing.Size(955, 172)
        Me.DataGridViewDebitAccountsDetails.StandardTab = True
        Me.DataGridViewDebitAccountsDetails.TabIndex = 1
        '
        'date_debit
        '
        Me.date_debit.DataPropertyName = "doc_date"
        DataGridViewCellStyle82.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.date_debit.DefaultCellStyle = DataGridViewCellStyle82
        Me.date_debit.HeaderText = "Date"
        Me.date_debit.Name = "date_debit"
        Me.date_debit.ReadOnly = True
        Me.date_debit.Width = 80
        '
        'doc_type
        '
        Me.doc_type.DataPropertyName = "doc_type"
        DataGridViewCellStyle83.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.doc_type.DefaultCellStyle = DataGridViewCellStyle83
        Me.doc_type.HeaderText = "Ref"
        Me.doc_type.Name = "doc_type"
        Me.doc_type.ReadOnly = True
        Me.doc_type.Width = 40
        '
        'doc_num
        '
        Me.doc_num.DataPropertyName = "doc_num"
        DataGridViewCellStyle84.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.doc_num.DefaultCellStyle = DataGridViewCellStyle84
        Me.doc_num.HeaderText = "Number"
        Me.doc_num.Name = "doc_num"
        Me.doc_num.ReadOnly = True
        Me.doc_num.Width = 80
        '
        'debit
        '
        Me.debit.DataPropertyName = "debit"
        DataGridViewCellStyle85.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle85.Format = "n2"
        Me.debit.DefaultCellStyle = DataGridViewCellStyle85
        Me.debit.HeaderText = "Debit"
        Me.debit.Name = "debit"
        Me.debit.ReadOnly = True
        '
        'credit
        '
        Me.credit.DataPropertyName = "credit"
        DataGridViewCellStyle86.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle86.Format = "n2"
        Me.credit.DefaultCellStyle = DataGridViewCellStyle86
        Me.credit.HeaderText = "Credit"
        Me.credit.Name = "credit"
        Me.credit.ReadOnly = True
        '
        'balance
        '
        DataGridViewCellStyle87.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle87.Format = "n2"
        Me.balance.DefaultCellStyle = DataGridViewCellStyle87
        Me.balance.HeaderText = "Balance"
        Me.balance.Name = "balance"
        Me.balance.ReadOnly = True
        '
        'check_in
        '
        Me.check_in.DataPropertyName = "check_in"
        DataGridViewCellStyle88.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.check_in.DefaultCellStyle = DataGridViewCellStyle88
        Me.check_in.HeaderText = "Chk"
        Me.check_in.Name = "check_in"
        Me.check_in.ReadOnly = True
        Me.check_in.Width = 40
        '
        'idtrandet
        '
        Me.idtrandet.DataPropertyName = "idtrandet"
        Me.idtrandet.HeaderText = "idtrandet"
        Me.idtrandet.Name = "idtrandet"
        Me.idtrandet.ReadOnly = True
        Me.idtrandet.Visible = False
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.AutoSize = True
        Me.TableLayoutPanel10.ColumnCount = 4
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.Button1, 2, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 359)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(955, 29)
        Me.TableLayoutPanel10.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(852, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'TabPageAccounts
        '
        Me.TabPageAccounts.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageAccounts.Controls.Add(Me.TableLayoutPanelAccounts)
        Me.TabPageAccounts.Location = New System.Drawing.Point(4, 34)
        Me.TabPageAccounts.Name = "TabPageAccounts"
        Me.TabPageAccounts.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAccounts.Size = New System.Drawing.Size(967, 397)
        Me.TabPageAccounts.TabIndex = 1
        Me.TabPageAccounts.Text = "Credit Accounts"
        Me.TabPageAccounts.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelAccounts
        '
        Me.TableLayoutPanelAccounts.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelAccounts.ColumnCount = 1
        Me.TableLayoutPanelAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAccounts.Controls.Add(Me.DataGridViewAccounts, 0, 0)
        Me.TableLayoutPanelAccounts.Controls.Add(Me.DataGridViewAccountsDetails, 0, 1)
        Me.TableLayoutPanelAccounts.Controls.Add(Me.TableLayoutPanel9, 0, 2)
        Me.TableLayoutPanelAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelAccounts.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelAccounts.Name = "TableLayoutPanelAccounts"
        Me.TableLayoutPanelAccounts.RowCount = 3
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelAccounts.Size = New System.Drawing.Size(961, 391)
        Me.TableLayoutPanelAccounts.TabIndex = 0
        '
        'DataGridViewAccounts
        '
        Me.DataGridViewAccounts.AllowUserToAddRows = False
        Me.DataGridViewAccounts.AllowUserToDeleteRows = False
        Me.DataGridViewAccounts.AllowUserToResizeColumns = False
        Me.DataGridViewAccounts.AllowUserToResizeRows = False
        Me.DataGridViewAccounts.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle89.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle89.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle89.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle89.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle89.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle89.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccounts.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle89
        Me.DataGridViewAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle90.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle90.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle90.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle90.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle90.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle90.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewAccounts.DefaultCellStyle = DataGridViewCellStyle90
        Me.DataGridViewAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAccounts.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewAccounts.Name = "DataGridViewAccounts"
        Me.DataGridViewAccounts.ReadOnly = True
        DataGridViewCellStyle91.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle91.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle91.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle91.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle91.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle91.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle91.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccounts.RowHeadersDefaultCellStyle = DataGridViewCellStyle91
        Me.DataGridViewAccounts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewAccounts.Size = New System.Drawing.Size(955, 169)
        Me.DataGridViewAccounts.StandardTab = True
        Me.DataGridViewAccounts.TabIndex = 0
        '
        'DataGridViewAccountsDetails
        '
        Me.DataGridViewAccountsDetails.AllowUserToAddRows = False
        Me.DataGridViewAccountsDetails.AllowUserToDeleteRows = False
        Me.DataGridViewAccountsDetails.AllowUserToResizeColumns = False
        Me.DataGridViewAccountsDetails.AllowUserToResizeRows = False
        Me.DataGridViewAccountsDetails.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle92.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle92.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle92.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle92.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle92.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle92.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle92.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccountsDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle92
        Me.DataGridViewAccountsDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle93.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle93.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle93.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle93.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle93.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle93.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle93.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewAccountsDetails.DefaultCellStyle = DataGridViewCellStyle93
        Me.DataGridViewAccountsDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAccountsDetails.Location = New System.Drawing.Point(3, 178)
        Me.DataGridViewAccountsDetails.Name = "DataGridViewAccountsDetails"
        DataGridViewCellStyle94.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle94.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle94.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle94.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle94.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle94.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle94.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccountsDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle94
        Me.DataGridViewAccountsDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewAccountsDetails.Size = New System.Drawing.Size(955, 169)
        Me.DataGridViewAccountsDetails.StandardTab = True
        Me.DataGridViewAccountsDetails.TabIndex = 1
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.AutoSize = True
        Me.TableLayoutPanel9.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel9.ColumnCount = 7
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.TextBoxLineNumber, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonPrintCustom, 4, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonPrintLedger, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonCreditStatement, 5, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonPrint, 0, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 350)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(961, 41)
        Me.TableLayoutPanel9.TabIndex = 2
        '
        'TextBoxLineNumber
        '
        Me.TextBoxLineNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLineNumber.Location = New System.Drawing.Point(309, 3)
        Me.TextBoxLineNumber.MaxLength = 2
        Me.TextBoxLineNumber.Name = "TextBoxLineNumber"
        Me.TextBoxLineNumber.Size = New System.Drawing.Size(44, 24)
        Me.TextBoxLineNumber.TabIndex = 3
        Me.TextBoxLineNumber.Text = "1"
        Me.TextBoxLineNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(360, 4)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Next Line Number-F12"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonPrintCustom
        '
        Me.ButtonPrintCustom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPrintCustom.Location = New System.Drawing.Point(633, 3)
        Me.ButtonPrintCustom.Name = "ButtonPrintCustom"
        Me.ButtonPrintCustom.Size = New System.Drawing.Size(147, 35)
        Me.ButtonPrintCustom.TabIndex = 4
        Me.ButtonPrintCustom.Text = "Passbook-F8"
        Me.ButtonPrintCustom.UseVisualStyleBackColor = True
        '
        'ButtonPrintLedger
        '
        Me.ButtonPrintLedger.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonPrintLedger.Location = New System.Drawing.Point(480, 3)
        Me.ButtonPrintLedger.Name = "ButtonPrintLedger"
        Me.ButtonPrintLedger.Size = New System.Drawing.Size(147, 35)
        Me.ButtonPrintLedger.TabIndex = 6
        Me.ButtonPrintLedger.Text = "Ledger"
        Me.ButtonPrintLedger.UseVisualStyleBackColor = True
        '
        'ButtonCreditStatement
        '
        Me.ButtonCreditStatement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonCreditStatement.Location = New System.Drawing.Point(786, 3)
        Me.ButtonCreditStatement.Name = "ButtonCreditStatement"
        Me.ButtonCreditStatement.Size = New System.Drawing.Size(147, 35)
        Me.ButtonCreditStatement.TabIndex = 7
        Me.ButtonCreditStatement.Text = "Print Credit Statement"
        Me.ButtonCreditStatement.UseVisualStyleBackColor = True
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Location = New System.Drawing.Point(3, 3)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(105, 30)
        Me.ButtonPrint.TabIndex = 0
        Me.ButtonPrint.TabStop = False
        Me.ButtonPrint.Text = "Print Passbook-F8"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        Me.ButtonPrint.Visible = False
        '
        'TabPageGeneral
        '
        Me.TabPageGeneral.AutoScroll = True
        Me.TabPageGeneral.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageGeneral.Controls.Add(Me.TableLayoutPanelGeneral)
        Me.TabPageGeneral.Location = New System.Drawing.Point(4, 34)
        Me.TabPageGeneral.Name = "TabPageGeneral"
        Me.TabPageGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGeneral.Size = New System.Drawing.Size(967, 397)
        Me.TabPageGeneral.TabIndex = 0
        Me.TabPageGeneral.Text = "General"
        Me.TabPageGeneral.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelGeneral
        '
        Me.TableLayoutPanelGeneral.AutoSize = True
        Me.TableLayoutPanelGeneral.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelGeneral.ColumnCount = 4
        Me.TableLayoutPanelGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxClientCode, 1, 1)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxAccountName, 1, 2)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label3, 0, 7)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label5, 0, 9)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label10, 0, 16)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxHeadAccount, 1, 16)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxEmployee_Id, 1, 10)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.CheckBoxClosed, 3, 1)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label9, 0, 10)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label11, 0, 3)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label12, 0, 4)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label13, 0, 5)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxLastName, 1, 3)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxFirstName, 1, 4)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxMidName, 1, 5)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.DateTimePickerMembership, 1, 9)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxClient_Category, 1, 7)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxBranch, 1, 14)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxRank, 3, 14)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxCluster, 3, 10)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxGroup_Area, 3, 9)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxClientType, 3, 7)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxCollector, 3, 6)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxTIN, 3, 15)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label52, 2, 15)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label19, 2, 6)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label25, 2, 7)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label26, 0, 14)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label27, 2, 9)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label28, 2, 10)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label29, 2, 14)
        Me.TableLayoutPanelGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelGeneral.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelGeneral.Name = "TableLayoutPanelGeneral"
        Me.TableLayoutPanelGeneral.RowCount = 18
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelGeneral.Size = New System.Drawing.Size(961, 391)
        Me.TableLayoutPanelGeneral.TabIndex = 0
        '
        'TextBoxClientCode
        '
        Me.TextBoxClientCode.BackColor = System.Drawing.Color.White
        Me.TextBoxClientCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientCode.ForeColor = System.Drawing.Color.Black
        Me.TextBoxClientCode.Location = New System.Drawing.Point(100, 20)
        Me.TextBoxClientCode.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxClientCode.MaxLength = 10
        Me.TextBoxClientCode.Name = "TextBoxClientCode"
        Me.TextBoxClientCode.ReadOnly = True
        Me.TextBoxClientCode.Size = New System.Drawing.Size(174, 21)
        Me.TextBoxClientCode.TabIndex = 0
        '
        'TextBoxAccountName
        '
        Me.TextBoxAccountName.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxAccountName, 3)
        Me.TextBoxAccountName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxAccountName.Location = New System.Drawing.Point(100, 43)
        Me.TextBoxAccountName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxAccountName.MaxLength = 60
        Me.TextBoxAccountName.Name = "TextBoxAccountName"
        Me.TextBoxAccountName.ReadOnly = True
        Me.TextBoxAccountName.Size = New System.Drawing.Size(656, 21)
        Me.TextBoxAccountName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(13, 20)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Account Number"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(22, 43)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Account Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(51, 161)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 26)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Category"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(36, 187)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 26)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Membership"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(21, 288)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(76, 27)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Head Account"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxHeadAccount
        '
        Me.TextBoxHeadAccount.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxHeadAccount, 3)
        Me.TextBoxHeadAccount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxHeadAccount.Location = New System.Drawing.Point(103, 291)
        Me.TextBoxHeadAccount.Name = "TextBoxHeadAccount"
        Me.TextBoxHeadAccount.ReadOnly = True
        Me.TextBoxHeadAccount.Size = New System.Drawing.Size(424, 21)
        Me.TextBoxHeadAccount.TabIndex = 11
        '
        'TextBoxEmployee_Id
        '
        Me.TextBoxEmployee_Id.BackColor = System.Drawing.Color.White
        Me.TextBoxEmployee_Id.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxEmployee_Id.Location = New System.Drawing.Point(100, 213)
        Me.TextBoxEmployee_Id.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxEmployee_Id.Name = "TextBoxEmployee_Id"
        Me.TextBoxEmployee_Id.ReadOnly = True
        Me.TextBoxEmployee_Id.Size = New System.Drawing.Size(174, 21)
        Me.TextBoxEmployee_Id.TabIndex = 7
        '
        'CheckBoxClosed
        '
        Me.CheckBoxClosed.AutoSize = True
        Me.CheckBoxClosed.Enabled = False
        Me.CheckBoxClosed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxClosed.Location = New System.Drawing.Point(583, 23)
        Me.CheckBoxClosed.Name = "CheckBoxClosed"
        Me.CheckBoxClosed.Size = New System.Drawing.Size(98, 17)
        Me.CheckBoxClosed.TabIndex = 18
        Me.CheckBoxClosed.Text = "Closed Account"
        Me.CheckBoxClosed.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(27, 213)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 26)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Employee No."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(42, 66)
        Me.Label11.Margin = New System.Windows.Forms.Padding(0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 23)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Last Name"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(43, 89)
        Me.Label12.Margin = New System.Windows.Forms.Padding(0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 23)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "First Name"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label13.ForeColor = System.Drawing.Color.DimGray
        Me.Label13.Location = New System.Drawing.Point(31, 112)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 23)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Middle Name"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxLastName
        '
        Me.TextBoxLastName.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxLastName, 2)
        Me.TextBoxLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLastName.Location = New System.Drawing.Point(100, 66)
        Me.TextBoxLastName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxLastName.Name = "TextBoxLastName"
        Me.TextBoxLastName.ReadOnly = True
        Me.TextBoxLastName.Size = New System.Drawing.Size(274, 21)
        Me.TextBoxLastName.TabIndex = 2
        '
        'TextBoxFirstName
        '
        Me.TextBoxFirstName.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxFirstName, 2)
        Me.TextBoxFirstName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxFirstName.Location = New System.Drawing.Point(100, 89)
        Me.TextBoxFirstName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxFirstName.Name = "TextBoxFirstName"
        Me.TextBoxFirstName.ReadOnly = True
        Me.TextBoxFirstName.Size = New System.Drawing.Size(274, 21)
        Me.TextBoxFirstName.TabIndex = 3
        '
        'TextBoxMidName
        '
        Me.TextBoxMidName.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxMidName, 2)
        Me.TextBoxMidName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxMidName.Location = New System.Drawing.Point(100, 112)
        Me.TextBoxMidName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxMidName.Name = "TextBoxMidName"
        Me.TextBoxMidName.ReadOnly = True
        Me.TextBoxMidName.Size = New System.Drawing.Size(274, 21)
        Me.TextBoxMidName.TabIndex = 4
        '
        'DateTimePickerMembership
        '
        Me.DateTimePickerMembership.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerMembership.Enabled = False
        Me.DateTimePickerMembership.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerMembership.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerMembership.Location = New System.Drawing.Point(100, 187)
    End Sub
End Class
