Partial Class frmClientVerification4
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle105 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle106 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle107 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle108 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle109 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle110 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle111 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle112 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle113 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle114 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle115 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle116 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle117 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle118 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle119 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.DataGridViewDebitAccountsDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.date_debit, Me.doc_type, Me.doc_num, Me.debit, Me.credit, Me.balance, Me.check_in, Me.idtrandet})
        DataGridViewCellStyle105.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle105.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle105.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle105.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle105.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle105.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle105.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewDebitAccountsDetails.DefaultCellStyle = DataGridViewCellStyle105
        Me.DataGridViewDebitAccountsDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDebitAccountsDetails.Location = New System.Drawing.Point(3, 159)
        Me.DataGridViewDebitAccountsDetails.Name = "DataGridViewDebitAccountsDetails"
        Me.DataGridViewDebitAccountsDetails.ReadOnly = True
        DataGridViewCellStyle106.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle106.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle106.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle106.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle106.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle106.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle106.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDebitAccountsDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle106
        Me.DataGridViewDebitAccountsDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewDebitAccountsDetails.Size = New System.Drawing.Size(859, 185)
        Me.DataGridViewDebitAccountsDetails.TabIndex = 1
        '
        'date_debit
        '
        Me.date_debit.DataPropertyName = "doc_date"
        DataGridViewCellStyle107.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.date_debit.DefaultCellStyle = DataGridViewCellStyle107
        Me.date_debit.HeaderText = "Date"
        Me.date_debit.Name = "date_debit"
        Me.date_debit.ReadOnly = True
        Me.date_debit.Width = 80
        '
        'doc_type
        '
        Me.doc_type.DataPropertyName = "doc_type"
        DataGridViewCellStyle108.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.doc_type.DefaultCellStyle = DataGridViewCellStyle108
        Me.doc_type.HeaderText = "Ref"
        Me.doc_type.Name = "doc_type"
        Me.doc_type.ReadOnly = True
        Me.doc_type.Width = 40
        '
        'doc_num
        '
        Me.doc_num.DataPropertyName = "doc_num"
        DataGridViewCellStyle109.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.doc_num.DefaultCellStyle = DataGridViewCellStyle109
        Me.doc_num.HeaderText = "Number"
        Me.doc_num.Name = "doc_num"
        Me.doc_num.ReadOnly = True
        Me.doc_num.Width = 80
        '
        'debit
        '
        Me.debit.DataPropertyName = "debit"
        DataGridViewCellStyle110.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle110.Format = "n2"
        Me.debit.DefaultCellStyle = DataGridViewCellStyle110
        Me.debit.HeaderText = "Debit"
        Me.debit.Name = "debit"
        Me.debit.ReadOnly = True
        '
        'credit
        '
        Me.credit.DataPropertyName = "credit"
        DataGridViewCellStyle111.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle111.Format = "n2"
        Me.credit.DefaultCellStyle = DataGridViewCellStyle111
        Me.credit.HeaderText = "Credit"
        Me.credit.Name = "credit"
        Me.credit.ReadOnly = True
        '
        'balance
        '
        DataGridViewCellStyle112.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle112.Format = "n2"
        Me.balance.DefaultCellStyle = DataGridViewCellStyle112
        Me.balance.HeaderText = "Balance"
        Me.balance.Name = "balance"
        Me.balance.ReadOnly = True
        '
        'check_in
        '
        Me.check_in.DataPropertyName = "check_in"
        DataGridViewCellStyle113.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.check_in.DefaultCellStyle = DataGridViewCellStyle113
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
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.Button1, 2, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 350)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(859, 29)
        Me.TableLayoutPanel10.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(756, 3)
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
        Me.TabPageAccounts.Size = New System.Drawing.Size(871, 388)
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
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelAccounts.Size = New System.Drawing.Size(865, 382)
        Me.TableLayoutPanelAccounts.TabIndex = 0
        '
        'DataGridViewAccounts
        '
        Me.DataGridViewAccounts.AllowUserToAddRows = False
        Me.DataGridViewAccounts.AllowUserToDeleteRows = False
        Me.DataGridViewAccounts.AllowUserToResizeColumns = False
        Me.DataGridViewAccounts.AllowUserToResizeRows = False
        Me.DataGridViewAccounts.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle114.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle114.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle114.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle114.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle114.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle114.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle114.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccounts.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle114
        Me.DataGridViewAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle115.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle115.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle115.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle115.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle115.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle115.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle115.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewAccounts.DefaultCellStyle = DataGridViewCellStyle115
        Me.DataGridViewAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAccounts.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewAccounts.Name = "DataGridViewAccounts"
        Me.DataGridViewAccounts.ReadOnly = True
        DataGridViewCellStyle116.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle116.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle116.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle116.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle116.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle116.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle116.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccounts.RowHeadersDefaultCellStyle = DataGridViewCellStyle116
        Me.DataGridViewAccounts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewAccounts.Size = New System.Drawing.Size(859, 94)
        Me.DataGridViewAccounts.TabIndex = 0
        '
        'DataGridViewAccountsDetails
        '
        Me.DataGridViewAccountsDetails.AllowUserToAddRows = False
        Me.DataGridViewAccountsDetails.AllowUserToDeleteRows = False
        Me.DataGridViewAccountsDetails.AllowUserToResizeColumns = False
        Me.DataGridViewAccountsDetails.AllowUserToResizeRows = False
        Me.DataGridViewAccountsDetails.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle117.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle117.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle117.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle117.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle117.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle117.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle117.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccountsDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle117
        Me.DataGridViewAccountsDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle118.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle118.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle118.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle118.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle118.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle118.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle118.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewAccountsDetails.DefaultCellStyle = DataGridViewCellStyle118
        Me.DataGridViewAccountsDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAccountsDetails.Location = New System.Drawing.Point(3, 103)
        Me.DataGridViewAccountsDetails.Name = "DataGridViewAccountsDetails"
        DataGridViewCellStyle119.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle119.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle119.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle119.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle119.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle119.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle119.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccountsDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle119
        Me.DataGridViewAccountsDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewAccountsDetails.Size = New System.Drawing.Size(859, 247)
        Me.DataGridViewAccountsDetails.TabIndex = 1
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.AutoSize = True
        Me.TableLayoutPanel9.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel9.ColumnCount = 11
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonPrint, 7, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TextBoxLineNumber, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonPrintCustom, 5, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonPrintLedger, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonCreditStatement, 9, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 353)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(865, 29)
        Me.TableLayoutPanel9.TabIndex = 2
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Location = New System.Drawing.Point(582, 3)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(105, 23)
        Me.ButtonPrint.TabIndex = 0
        Me.ButtonPrint.TabStop = False
        Me.ButtonPrint.Text = "Print Passbook-F8"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        Me.ButtonPrint.Visible = False
        '
        'TextBoxLineNumber
        '
        Me.TextBoxLineNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLineNumber.Location = New System.Drawing.Point(176, 3)
        Me.TextBoxLineNumber.MaxLength = 2
        Me.TextBoxLineNumber.Name = "TextBoxLineNumber"
        Me.TextBoxLineNumber.Size = New System.Drawing.Size(44, 20)
        Me.TextBoxLineNumber.TabIndex = 3
        Me.TextBoxLineNumber.Text = "1"
        Me.TextBoxLineNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(226, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 29)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Next Line Number-F12"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonPrintCustom
        '
        Me.ButtonPrintCustom.Location = New System.Drawing.Point(446, 3)
        Me.ButtonPrintCustom.Name = "ButtonPrintCustom"
        Me.ButtonPrintCustom.Size = New System.Drawing.Size(110, 23)
        Me.ButtonPrintCustom.TabIndex = 4
        Me.ButtonPrintCustom.Text = "Passbook-F8"
        Me.ButtonPrintCustom.UseVisualStyleBackColor = True
        '
        'ButtonPrintLedger
        '
        Me.ButtonPrintLedger.Location = New System.Drawing.Point(345, 3)
        Me.ButtonPrintLedger.Name = "ButtonPrintLedger"
        Me.ButtonPrintLedger.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrintLedger.TabIndex = 6
        Me.ButtonPrintLedger.Text = "Ledger"
        Me.ButtonPrintLedger.UseVisualStyleBackColor = True
        '
        'ButtonCreditStatement
        '
        Me.ButtonCreditStatement.Location = New System.Drawing.Point(713, 3)
        Me.ButtonCreditStatement.Name = "ButtonCreditStatement"
        Me.ButtonCreditStatement.Size = New System.Drawing.Size(129, 23)
        Me.ButtonCreditStatement.TabIndex = 7
        Me.ButtonCreditStatement.Text = "Print Credit Statement"
        Me.ButtonCreditStatement.UseVisualStyleBackColor = True
        '
        'TabPageGeneral
        '
        Me.TabPageGeneral.AutoScroll = True
        Me.TabPageGeneral.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageGeneral.Controls.Add(Me.TableLayoutPanelGeneral)
        Me.TabPageGeneral.Location = New System.Drawing.Point(4, 34)
        Me.TabPageGeneral.Name = "TabPageGeneral"
        Me.TabPageGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGeneral.Size = New System.Drawing.Size(871, 388)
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
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelGeneral.Size = New System.Drawing.Size(865, 382)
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
        Me.CheckBoxClosed.Location = New System.Drawing.Point(535, 23)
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
        Me.DateTimePickerMembership.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.DateTimePickerMembership.Name = "DateTimePickerMembership"
        Me.DateTimePickerMembership.Size = New System.Drawing.Size(174, 22)
        Me.DateTimePickerMembership.TabIndex = 6
        '
        'ComboBoxClient_Category
        '
        Me.ComboBoxClient_Category.BackColor = System.Drawing.Color.White
        Me.ComboBoxClient_Category.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxClient_Category.Enabled = False
        Me.ComboBoxClient_Category.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxClient_Category.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxClient_Category.FormattingEnabled = True
        Me.ComboBoxClient_Category.Location = New System.Drawing.Point(100, 161)
        Me.ComboBoxClient_Category.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.ComboBoxClient_Category.Name = "ComboBoxClient_Category"
        Me.ComboBoxClient_Category.Size = New System.Drawing.Size(174, 23)
        Me.ComboBoxClient_Category.TabIndex = 5
        '
        'ComboBoxBranch
        '
        Me.ComboBoxBranch.BackColor = System.Drawing.Color.White
        Me.ComboBoxBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBranch.Enabled = False
        Me.ComboBoxBranch.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxBranch.FormattingEnabled = True
        Me.ComboBoxBranch.Location = New System.Drawing.Point(100, 239)
        Me.ComboBoxBranch.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.ComboBoxBranch.Name = "ComboBoxBranch"
        Me.ComboBoxBranch.Size = New System.Drawing.Size(174, 23)
        Me.ComboBoxBranch.TabIndex = 25
        '
        'ComboBoxRank
        '
        Me.ComboBoxRank.BackColor = System.Drawing.Color.White
        Me.ComboBoxRank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRank.Enabled = False
        Me.ComboBoxRank.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxRank.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxRank.FormattingEnabled = True
        Me.ComboBoxRank.Location = New System.Drawing.Point(532, 240)
        Me.ComboBoxRank.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.ComboBoxRank.Name = "ComboBoxRank"
        Me.ComboBoxRank.Size = New System.Drawing.Size(174, 23)
        Me.ComboBoxRank.TabIndex = 10
        '
        'ComboBoxCluster
        '
        Me.ComboBoxCluster.BackColor = System.Drawing.Color.White
        Me.ComboBoxCluster.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCluster.Enabled = False
        Me.ComboBoxCluster.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxCluster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxCluster.FormattingEnabled = True
        Me.ComboBoxCluster.Location = New System.Drawing.Point(532, 214)
        Me.ComboBoxCluster.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.ComboBoxCluster.Name = "ComboBoxCluster"
        Me.ComboBoxCluster.Size = New System.Drawing.Size(174, 23)
        Me.ComboBoxCluster.TabIndex = 9
        '
        'ComboBoxGroup_Area
        '
        Me.ComboBoxGroup_Area.BackColor = System.Drawing.Color.White
        Me.ComboBoxGroup_Area.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxGroup_Area.Enabled = False
        Me.ComboBoxGroup_Area.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxGroup_Area.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxGroup_Area.FormattingEnabled = True
        Me.ComboBoxGroup_Area.Location = New System.Drawing.Point(532, 188)
        Me.ComboBoxGroup_Area.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.ComboBoxGroup_Area.Name = "ComboBoxGroup_Area"
        Me.ComboBoxGroup_Area.Size = New System.Drawing.Size(174, 23)
        Me.ComboBoxGroup_Area.TabIndex = 8
        '
        'ComboBoxClientType
        '
        Me.ComboBoxClientType.BackColor = System.Drawing.Color.White
        Me.ComboBoxClientType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxClientType.Enabled = False
        Me.ComboBoxClientType.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxClientType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxClientType.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxClientType.FormattingEnabled = True
        Me.ComboBoxClientType.Location = New System.Drawing.Point(532, 162)
        Me.ComboBoxClientType.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.ComboBoxClientType.Name = "ComboBoxClientType"
        Me.ComboBoxClientType.Size = New System.Drawing.Size(174, 23)
        Me.ComboBoxClientType.TabIndex = 27
        '
        'ComboBoxCollector
        '
        Me.ComboBoxCollector.BackColor = System.Drawing.Color.White
        Me.ComboBoxCollector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCollector.Enabled = False
        Me.ComboBoxCollector.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxCollector.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxCollector.FormattingEnabled = True
        Me.ComboBoxCollector.Location = New System.Drawing.Point(532, 136)
        Me.ComboBoxCollector.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.ComboBoxCollector.Name = "ComboBoxCollector"
        Me.ComboBoxCollector.Size = New System.Drawing.Size(229, 23)
        Me.ComboBoxCollector.TabIndex = 37
        '
        'TextBoxTIN
        '
        Me.TextBoxTIN.BackColor = System.Drawing.Color.White
        Me.TextBoxTIN.Enabled = False
        Me.TextBoxTIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTIN.Location = New System.Drawing.Point(532, 265)
        Me.TextBoxTIN.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxTIN.MaxLength = 45
        Me.TextBoxTIN.Name = "TextBoxTIN"
        Me.TextBoxTIN.Size = New System.Drawing.Size(229, 21)
        Me.TextBoxTIN.TabIndex = 39
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label52.ForeColor = System.Drawing.Color.DimGray
        Me.Label52.Location = New System.Drawing.Point(497, 265)
        Me.Label52.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(35, 21)
        Me.Label52.TabIndex = 40
        Me.Label52.Text = "TIN #"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label19.ForeColor = System.Drawing.Color.DimGray
        Me.Label19.Location = New System.Drawing.Point(484, 135)
        Me.Label19.Margin = New System.Windows.Forms.Padding(0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 26)
        Me.Label19.TabIndex = 41
        Me.Label19.Text = "Collector"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label25.ForeColor = System.Drawing.Color.DimGray
        Me.Label25.Location = New System.Drawing.Point(501, 161)
        Me.Label25.Margin = New System.Windows.Forms.Padding(0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(31, 26)
        Me.Label25.TabIndex = 42
        Me.Label25.Text = "Type"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label26.ForeColor = System.Drawing.Color.DimGray
        Me.Label26.Location = New System.Drawing.Point(59, 239)
        Me.Label26.Margin = New System.Windows.Forms.Padding(0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 26)
        Me.Label26.TabIndex = 43
        Me.Label26.Text = "Branch"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label27.ForeColor = System.Drawing.Color.DimGray
        Me.Label27.Location = New System.Drawing.Point(496, 187)
        Me.Label27.Margin = New System.Windows.Forms.Padding(0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(36, 26)
        Me.Label27.TabIndex = 44
        Me.Label27.Text = "Group"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label28.ForeColor = System.Drawing.Color.DimGray
        Me.Label28.Location = New System.Drawing.Point(493, 213)
        Me.Label28.Margin = New System.Windows.Forms.Padding(0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(39, 26)
        Me.Label28.TabIndex = 45
        Me.Label28.Text = "Cluster"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label29.ForeColor = System.Drawing.Color.DimGray
        Me.Label29.Location = New System.Drawing.Point(499, 239)
        Me.Label29.Margin = New System.Windows.Forms.Padding(0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(33, 26)
        Me.Label29.TabIndex = 46
        Me.Label29.Text = "Rank"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPageAddress
        '
        Me.TabPageAddress.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageAddress.Controls.Add(Me.TableLayoutPanel11)
        Me.TabPageAddress.Location = New System.Drawing.Point(4, 34)
        Me.TabPageAddress.Name = "TabPageAddress"
        Me.TabPageAddress.Size = New System.Drawing.Size(871, 388)
        Me.TabPageAddress.TabIndex = 10
        Me.TabPageAddress.Text = "Address"
        Me.TabPageAddress.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 4
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 262.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.Label20, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Label21, 1, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.Label22, 1, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.Label23, 1, 4)
        Me.TableLayoutPanel11.Controls.Add(Me.Label24, 1, 5)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxStreet, 2, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxTown, 2, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxCity, 2, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxCountry, 2, 4)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxZipcode, 2, 5)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 7
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(871, 388)
        Me.TableLayoutPanel11.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.ForeColor = System.Drawing.Color.DimGray
    End Sub

End Class
