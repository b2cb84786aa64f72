Partial Class frmClientVerification5
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridViewLoans.AllowUserToDeleteRows = False
        Me.DataGridViewLoans.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.DataGridViewLoans.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridViewLoans.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoans.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewLoans.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoans.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num1, Me.short_name, Me.total_loan_amount, Me.loan_amount, Me.date_granted, Me.maturity, Me.amortization, Me.terms, Me.addon, Me.service_add_on, Me.diminishing, Me.service_amount, Me.service_rate, Me.idloan, Me.idgl41, Me.idclient, Me.interest, Me.service_fee, Me.closed, Me.principal, Me.interest_rate, Me.interest_type})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewLoans.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewLoans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoans.GridColor = System.Drawing.Color.White
        Me.DataGridViewLoans.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewLoans.Name = "DataGridViewLoans"
        Me.DataGridViewLoans.ReadOnly = True
        Me.DataGridViewLoans.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoans.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewLoans.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewLoans.Size = New System.Drawing.Size(855, 145)
        Me.DataGridViewLoans.TabIndex = 6
        '
        'doc_num1
        '
        Me.doc_num1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_num1.DataPropertyName = "doc_num"
        Me.doc_num1.HeaderText = "Reference"
        Me.doc_num1.Name = "doc_num1"
        Me.doc_num1.ReadOnly = True
        Me.doc_num1.Width = 80
        '
        'short_name
        '
        Me.short_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.short_name.DataPropertyName = "short_name"
        Me.short_name.HeaderText = "Loan Type"
        Me.short_name.Name = "short_name"
        Me.short_name.ReadOnly = True
        Me.short_name.Width = 90
        '
        'total_loan_amount
        '
        Me.total_loan_amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.total_loan_amount.DataPropertyName = "total_loan_amount"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.total_loan_amount.DefaultCellStyle = DataGridViewCellStyle6
        Me.total_loan_amount.HeaderText = "Total Loan"
        Me.total_loan_amount.Name = "total_loan_amount"
        Me.total_loan_amount.ReadOnly = True
        Me.total_loan_amount.Width = 80
        '
        'loan_amount
        '
        Me.loan_amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.loan_amount.DataPropertyName = "loan_amount"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        Me.loan_amount.DefaultCellStyle = DataGridViewCellStyle7
        Me.loan_amount.HeaderText = "Principal Amount"
        Me.loan_amount.Name = "loan_amount"
        Me.loan_amount.ReadOnly = True
        Me.loan_amount.Width = 80
        '
        'date_granted
        '
        Me.date_granted.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.date_granted.DataPropertyName = "date_granted"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "MMM-dd-yyyy"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.date_granted.DefaultCellStyle = DataGridViewCellStyle12
        Me.date_granted.HeaderText = "Granted"
        Me.date_granted.Name = "date_granted"
        Me.date_granted.ReadOnly = True
        Me.date_granted.Width = 75
        '
        'maturity
        '
        Me.maturity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.maturity.DataPropertyName = "maturity"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "MMM-dd-yyyy"
        Me.maturity.DefaultCellStyle = DataGridViewCellStyle13
        Me.maturity.HeaderText = "Maturity"
        Me.maturity.Name = "maturity"
        Me.maturity.ReadOnly = True
        Me.maturity.Width = 75
        '
        'amortization
        '
        Me.amortization.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.amortization.DataPropertyName = "amortization"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.amortization.DefaultCellStyle = DataGridViewCellStyle14
        Me.amortization.HeaderText = "Amortization"
        Me.amortization.Name = "amortization"
        Me.amortization.ReadOnly = True
        Me.amortization.Width = 70
        '
        'terms
        '
        Me.terms.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.terms.DataPropertyName = "terms"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.terms.DefaultCellStyle = DataGridViewCellStyle15
        Me.terms.HeaderText = "Terms"
        Me.terms.Name = "terms"
        Me.terms.ReadOnly = True
        Me.terms.Width = 40
        '
        'addon
        '
        Me.addon.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.addon.DataPropertyName = "addon"
        Me.addon.HeaderText = "Add-On Interest"
        Me.addon.Name = "addon"
        Me.addon.ReadOnly = True
        Me.addon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.addon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.addon.Width = 50
        '
        'service_add_on
        '
        Me.service_add_on.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.service_add_on.DataPropertyName = "service_add_on"
        Me.service_add_on.HeaderText = "Add-On Service"
        Me.service_add_on.Name = "service_add_on"
        Me.service_add_on.ReadOnly = True
        Me.service_add_on.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.service_add_on.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.service_add_on.Width = 50
        '
        'diminishing
        '
        Me.diminishing.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.diminishing.DataPropertyName = "diminishing"
        Me.diminishing.HeaderText = "Dim"
        Me.diminishing.Name = "diminishing"
        Me.diminishing.ReadOnly = True
        Me.diminishing.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.diminishing.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.diminishing.Width = 30
        '
        'service_amount
        '
        Me.service_amount.DataPropertyName = "service_amount"
        Me.service_amount.HeaderText = "service_amount"
        Me.service_amount.Name = "service_amount"
        Me.service_amount.ReadOnly = True
        Me.service_amount.Visible = False
        Me.service_amount.Width = 107
        '
        'service_rate
        '
        Me.service_rate.DataPropertyName = "service_rate"
        Me.service_rate.HeaderText = "service_rate"
        Me.service_rate.Name = "service_rate"
        Me.service_rate.ReadOnly = True
        Me.service_rate.Visible = False
        Me.service_rate.Width = 90
        '
        'idloan
        '
        Me.idloan.DataPropertyName = "idloan"
        Me.idloan.HeaderText = "idloan"
        Me.idloan.Name = "idloan"
        Me.idloan.ReadOnly = True
        Me.idloan.Visible = False
        Me.idloan.Width = 60
        '
        'idgl41
        '
        Me.idgl41.DataPropertyName = "idgl4"
        Me.idgl41.HeaderText = "idgl4"
        Me.idgl41.Name = "idgl41"
        Me.idgl41.ReadOnly = True
        Me.idgl41.Visible = False
        Me.idgl41.Width = 54
        '
        'idclient
        '
        Me.idclient.DataPropertyName = "idclient"
        Me.idclient.HeaderText = "idclient"
        Me.idclient.Name = "idclient"
        Me.idclient.ReadOnly = True
        Me.idclient.Visible = False
        Me.idclient.Width = 65
        '
        'interest
        '
        Me.interest.DataPropertyName = "interest"
        Me.interest.HeaderText = "interest"
        Me.interest.Name = "interest"
        Me.interest.ReadOnly = True
        Me.interest.Visible = False
        Me.interest.Width = 66
        '
        'service_fee
        '
        Me.service_fee.DataPropertyName = "service_fee"
        Me.service_fee.HeaderText = "service_fee"
        Me.service_fee.Name = "service_fee"
        Me.service_fee.ReadOnly = True
        Me.service_fee.Visible = False
        Me.service_fee.Width = 87
        '
        'closed
        '
        Me.closed.DataPropertyName = "closed"
        Me.closed.HeaderText = "closed"
        Me.closed.Name = "closed"
        Me.closed.ReadOnly = True
        Me.closed.Visible = False
        Me.closed.Width = 63
        '
        'principal
        '
        Me.principal.DataPropertyName = "principal"
        Me.principal.HeaderText = "principal"
        Me.principal.Name = "principal"
        Me.principal.ReadOnly = True
        Me.principal.Visible = False
        Me.principal.Width = 71
        '
        'interest_rate
        '
        Me.interest_rate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.interest_rate.DataPropertyName = "interest_rate"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N2"
        Me.interest_rate.DefaultCellStyle = DataGridViewCellStyle1
        Me.interest_rate.HeaderText = "Interest Rate"
        Me.interest_rate.Name = "interest_rate"
        Me.interest_rate.ReadOnly = True
        Me.interest_rate.Width = 50
        '
        'interest_type
        '
        Me.interest_type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.interest_type.DataPropertyName = "interest_type"
        Me.interest_type.HeaderText = "Interest Type"
        Me.interest_type.Name = "interest_type"
        Me.interest_type.ReadOnly = True
        Me.interest_type.Width = 50
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel3.ColumnCount = 14
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonPassbookLoanCustom, 10, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonNotes, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonCoMaker, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonAmortization, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 8, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxLineNumberLoans, 7, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonPrintLedgerLoan, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonInterestComputation, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 372)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(861, 41)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'ButtonPassbookLoanCustom
        '
        Me.ButtonPassbookLoanCustom.Location = New System.Drawing.Point(708, 3)
        Me.ButtonPassbookLoanCustom.Name = "ButtonPassbookLoanCustom"
        Me.ButtonPassbookLoanCustom.Size = New System.Drawing.Size(110, 35)
        Me.ButtonPassbookLoanCustom.TabIndex = 4
        Me.ButtonPassbookLoanCustom.Text = "Passbook-F8"
        Me.ButtonPassbookLoanCustom.UseVisualStyleBackColor = True
        '
        'ButtonNotes
        '
        Me.ButtonNotes.Location = New System.Drawing.Point(355, 3)
        Me.ButtonNotes.Name = "ButtonNotes"
        Me.ButtonNotes.Size = New System.Drawing.Size(75, 35)
        Me.ButtonNotes.TabIndex = 7
        Me.ButtonNotes.Text = "Notes"
        Me.ButtonNotes.UseVisualStyleBackColor = True
        '
        'ButtonCoMaker
        '
        Me.ButtonCoMaker.Location = New System.Drawing.Point(254, 3)
        Me.ButtonCoMaker.Name = "ButtonCoMaker"
        Me.ButtonCoMaker.Size = New System.Drawing.Size(95, 35)
        Me.ButtonCoMaker.TabIndex = 8
        Me.ButtonCoMaker.Text = "Co-Maker Index"
        Me.ButtonCoMaker.UseVisualStyleBackColor = True
        '
        'ButtonAmortization
        '
        Me.ButtonAmortization.Location = New System.Drawing.Point(173, 3)
        Me.ButtonAmortization.Name = "ButtonAmortization"
        Me.ButtonAmortization.Size = New System.Drawing.Size(75, 35)
        Me.ButtonAmortization.TabIndex = 9
        Me.ButtonAmortization.Text = "Amortization"
        Me.ButtonAmortization.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(568, 6)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 29)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Next Line Number-F12"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxLineNumberLoans
        '
        Me.TextBoxLineNumberLoans.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLineNumberLoans.Location = New System.Drawing.Point(517, 3)
        Me.TextBoxLineNumberLoans.MaxLength = 2
        Me.TextBoxLineNumberLoans.Name = "TextBoxLineNumberLoans"
        Me.TextBoxLineNumberLoans.Size = New System.Drawing.Size(44, 20)
        Me.TextBoxLineNumberLoans.TabIndex = 2
        Me.TextBoxLineNumberLoans.Text = "1"
        Me.TextBoxLineNumberLoans.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonPrintLedgerLoan
        '
        Me.ButtonPrintLedgerLoan.Location = New System.Drawing.Point(436, 3)
        Me.ButtonPrintLedgerLoan.Name = "ButtonPrintLedgerLoan"
        Me.ButtonPrintLedgerLoan.Size = New System.Drawing.Size(75, 35)
        Me.ButtonPrintLedgerLoan.TabIndex = 6
        Me.ButtonPrintLedgerLoan.Text = "Ledger"
        Me.ButtonPrintLedgerLoan.UseVisualStyleBackColor = True
        '
        'ButtonInterestComputation
        '
        Me.ButtonInterestComputation.Location = New System.Drawing.Point(27, 3)
        Me.ButtonInterestComputation.Name = "ButtonInterestComputation"
        Me.ButtonInterestComputation.Size = New System.Drawing.Size(140, 35)
        Me.ButtonInterestComputation.TabIndex = 10
        Me.ButtonInterestComputation.Text = "Interest Computation F9"
        Me.ButtonInterestComputation.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.AutoSize = True
        Me.TableLayoutPanel8.ColumnCount = 8
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 172.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 164.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Label17, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TextBoxInterestBalance, 4, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TextBoxServiceBalance, 5, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TextBoxPrincipalBalance, 6, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.ButtonInterestInterface, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.ButtonShowInterest, 1, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 333)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(855, 36)
        Me.TableLayoutPanel8.TabIndex = 3
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(441, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 13)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Totals"
        '
        'TextBoxInterestBalance
        '
        Me.TextBoxInterestBalance.BackColor = System.Drawing.Color.White
        Me.TextBoxInterestBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxInterestBalance.ForeColor = System.Drawing.Color.Black
        Me.TextBoxInterestBalance.Location = New System.Drawing.Point(480, 0)
        Me.TextBoxInterestBalance.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxInterestBalance.Name = "TextBoxInterestBalance"
        Me.TextBoxInterestBalance.ReadOnly = True
        Me.TextBoxInterestBalance.Size = New System.Drawing.Size(70, 20)
        Me.TextBoxInterestBalance.TabIndex = 1
        Me.TextBoxInterestBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxServiceBalance
        '
        Me.TextBoxServiceBalance.BackColor = System.Drawing.Color.White
        Me.TextBoxServiceBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxServiceBalance.ForeColor = System.Drawing.Color.Black
        Me.TextBoxServiceBalance.Location = New System.Drawing.Point(550, 0)
        Me.TextBoxServiceBalance.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxServiceBalance.Name = "TextBoxServiceBalance"
        Me.TextBoxServiceBalance.ReadOnly = True
        Me.TextBoxServiceBalance.Size = New System.Drawing.Size(70, 20)
        Me.TextBoxServiceBalance.TabIndex = 0
        Me.TextBoxServiceBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxPrincipalBalance
        '
        Me.TextBoxPrincipalBalance.BackColor = System.Drawing.Color.White
        Me.TextBoxPrincipalBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPrincipalBalance.ForeColor = System.Drawing.Color.Black
        Me.TextBoxPrincipalBalance.Location = New System.Drawing.Point(620, 0)
        Me.TextBoxPrincipalBalance.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxPrincipalBalance.Name = "TextBoxPrincipalBalance"
        Me.TextBoxPrincipalBalance.ReadOnly = True
        Me.TextBoxPrincipalBalance.Size = New System.Drawing.Size(90, 20)
        Me.TextBoxPrincipalBalance.TabIndex = 2
        Me.TextBoxPrincipalBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxPrincipalBalance.Visible = False
        '
        'ButtonInterestInterface
        '
        Me.ButtonInterestInterface.Location = New System.Drawing.Point(277, 3)
        Me.ButtonInterestInterface.Name = "ButtonInterestInterface"
        Me.ButtonInterestInterface.Size = New System.Drawing.Size(97, 30)
        Me.ButtonInterestInterface.TabIndex = 4
        Me.ButtonInterestInterface.Text = "Interest Interface"
        Me.ButtonInterestInterface.UseVisualStyleBackColor = True
        '
        'ButtonShowInterest
        '
        Me.ButtonShowInterest.Location = New System.Drawing.Point(175, 3)
        Me.ButtonShowInterest.Name = "ButtonShowInterest"
        Me.ButtonShowInterest.Size = New System.Drawing.Size(89, 30)
        Me.ButtonShowInterest.TabIndex = 5
        Me.ButtonShowInterest.Text = "Show Interest"
        Me.ButtonShowInterest.UseVisualStyleBackColor = True
        '
        'TabPageLoanHistory
        '
        Me.TabPageLoanHistory.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageLoanHistory.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPageLoanHistory.Location = New System.Drawing.Point(4, 34)
        Me.TabPageLoanHistory.Name = "TabPageLoanHistory"
        Me.TabPageLoanHistory.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLoanHistory.Size = New System.Drawing.Size(871, 413)
        Me.TabPageLoanHistory.TabIndex = 8
        Me.TabPageLoanHistory.Text = "Loan History"
        Me.TabPageLoanHistory.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.DataGridViewLoanHistory, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.DataGridViewLoanHistoryDetail, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel6, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 4
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(865, 407)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'DataGridViewLoanHistory
        '
        Me.DataGridViewLoanHistory.AllowUserToAddRows = False
        Me.DataGridViewLoanHistory.AllowUserToDeleteRows = False
        Me.DataGridViewLoanHistory.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewLoanHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoanHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num_h, Me.short_name_h, Me.total_loan_amount_h, Me.date_granted_h, Me.maturity_h, Me.amortization_h, Me.terms_h, Me.addon_h, Me.service_add_on_h, Me.diminishing_h, Me.service_amount_h, Me.service_rate_h, Me.idloan_h, Me.idgl4_h, Me.idclient_h, Me.interest_h, Me.service_fee_h, Me.closed_h, Me.principal_h, Me.loan_amount_h, Me.interest_rate_h, Me.interest_type_h})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewLoanHistory.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewLoanHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoanHistory.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewLoanHistory.Name = "DataGridViewLoanHistory"
        Me.DataGridViewLoanHistory.ReadOnly = True
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanHistory.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewLoanHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewLoanHistory.Size = New System.Drawing.Size(859, 145)
        Me.DataGridViewLoanHistory.TabIndex = 0
        '
        'doc_num_h
        '
        Me.doc_num_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_num_h.DataPropertyName = "doc_num"
        Me.doc_num_h.HeaderText = "Reference"
        Me.doc_num_h.Name = "doc_num_h"
        Me.doc_num_h.ReadOnly = True
        Me.doc_num_h.Width = 80
        '
        'short_name_h
        '
        Me.short_name_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.short_name_h.DataPropertyName = "short_name"
        Me.short_name_h.HeaderText = "Loan Type"
        Me.short_name_h.Name = "short_name_h"
        Me.short_name_h.ReadOnly = True
        '
        'total_loan_amount_h
        '
        Me.total_loan_amount_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.total_loan_amount_h.DataPropertyName = "total_loan_amount"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N2"
        Me.total_loan_amount_h.DefaultCellStyle = DataGridViewCellStyle19
        Me.total_loan_amount_h.HeaderText = "Total Loan"
        Me.total_loan_amount_h.Name = "total_loan_amount_h"
        Me.total_loan_amount_h.ReadOnly = True
        Me.total_loan_amount_h.Width = 80
        '
        'date_granted_h
        '
        Me.date_granted_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.date_granted_h.DataPropertyName = "date_granted"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "MMM-dd-yyyy"
        Me.date_granted_h.DefaultCellStyle = DataGridViewCellStyle20
        Me.date_granted_h.HeaderText = "Granted"
        Me.date_granted_h.Name = "date_granted_h"
        Me.date_granted_h.ReadOnly = True
        Me.date_granted_h.Width = 80
        '
        'maturity_h
        '
        Me.maturity_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.maturity_h.DataPropertyName = "maturity"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "MMM-dd-yyyy"
        Me.maturity_h.DefaultCellStyle = DataGridViewCellStyle31
        Me.maturity_h.HeaderText = "Maturity"
        Me.maturity_h.Name = "maturity_h"
        Me.maturity_h.ReadOnly = True
        Me.maturity_h.Width = 80
        '
        'amortization_h
        '
        Me.amortization_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.amortization_h.DataPropertyName = "amortization"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.Format = "N2"
        Me.amortization_h.DefaultCellStyle = DataGridViewCellStyle32
        Me.amortization_h.HeaderText = "Amortization"
        Me.amortization_h.Name = "amortization_h"
        Me.amortization_h.ReadOnly = True
        Me.amortization_h.Width = 80
        '
        'terms_h
        '
        Me.terms_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.terms_h.DataPropertyName = "terms"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Format = "N2"
        Me.terms_h.DefaultCellStyle = DataGridViewCellStyle34
        Me.terms_h.HeaderText = "Terms"
        Me.terms_h.Name = "terms_h"
        Me.terms_h.ReadOnly = True
        Me.terms_h.Width = 50
        '
        'addon_h
        '
        Me.addon_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.addon_h.DataPropertyName = "addon"
        Me.addon_h.HeaderText = "Add Interest"
        Me.addon_h.Name = "addon_h"
        Me.addon_h.ReadOnly = True
        Me.addon_h.Width = 50
        '
        'service_add_on_h
        '
        Me.service_add_on_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.service_add_on_h.DataPropertyName = "service_add_on"
        Me.service_add_on_h.HeaderText = "Add Service"
        Me.service_add_on_h.Name = "service_add_on_h"
        Me.service_add_on_h.ReadOnly = True
        Me.service_add_on_h.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.service_add_on_h.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.service_add_on_h.Width = 50
        '
        'diminishing_h
        '
        Me.diminishing_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.diminishing_h.DataPropertyName = "diminishing"
        Me.diminishing_h.HeaderText = "Dim"
        Me.diminishing_h.Name = "diminishing_h"
        Me.diminishing_h.ReadOnly = True
        Me.diminishing_h.Width = 40
        '
        'service_amount_h
        '
        Me.service_amount_h.DataPropertyName = "service_amount"
        Me.service_amount_h.HeaderText = "service_amount"
        Me.service_amount_h.Name = "service_amount_h"
        Me.service_amount_h.ReadOnly = True
        Me.service_amount_h.Visible = False
        '
        'service_rate_h
        '
        Me.service_rate_h.DataPropertyName = "service_rate"
        Me.service_rate_h.HeaderText = "service_rate"
        Me.service_rate_h.Name = "service_rate_h"
        Me.service_rate_h.ReadOnly = True
        Me.service_rate_h.Visible = False
        '
        'idloan_h
        '
        Me.idloan_h.DataPropertyName = "idloan"
        Me.idloan_h.HeaderText = "idloan"
        Me.idloan_h.Name = "idloan_h"
        Me.idloan_h.ReadOnly = True
        Me.idloan_h.Visible = False
        '
        'idgl4_h
        '
        Me.idgl4_h.DataPropertyName = "idgl4"
        Me.idgl4_h.HeaderText = "idgl4"
        Me.idgl4_h.Name = "idgl4_h"
        Me.idgl4_h.ReadOnly = True
        Me.idgl4_h.Visible = False
        '
        'idclient_h
        '
        Me.idclient_h.DataPropertyName = "idclient"
        Me.idclient_h.HeaderText = "idclient"
        Me.idclient_h.Name = "idclient_h"
        Me.idclient_h.ReadOnly = True
        Me.idclient_h.Visible = False
        '
        'interest_h
        '
        Me.interest_h.DataPropertyName = "interest"
        Me.interest_h.HeaderText = "interest"
        Me.interest_h.Name = "interest_h"
        Me.interest_h.ReadOnly = True
        Me.interest_h.Visible = False
        '
        'service_fee_h
        '
        Me.service_fee_h.DataPropertyName = "service_fee"
        Me.service_fee_h.HeaderText = "service_fee"
        Me.service_fee_h.Name = "service_fee_h"
        Me.service_fee_h.ReadOnly = True
        Me.service_fee_h.Visible = False
        '
        'closed_h
        '
        Me.closed_h.DataPropertyName = "closed"
        Me.closed_h.HeaderText = "closed"
        Me.closed_h.Name = "closed_h"
        Me.closed_h.ReadOnly = True
        Me.closed_h.Visible = False
        '
        'principal_h
        '
        Me.principal_h.DataPropertyName = "principal"
        Me.principal_h.HeaderText = "principal"
        Me.principal_h.Name = "principal_h"
        Me.principal_h.ReadOnly = True
        Me.principal_h.Visible = False
        '
        'loan_amount_h
        '
        Me.loan_amount_h.DataPropertyName = "loan_amount"
        Me.loan_amount_h.HeaderText = "loan_amount"
        Me.loan_amount_h.Name = "loan_amount_h"
        Me.loan_amount_h.ReadOnly = True
        Me.loan_amount_h.Visible = False
        '
        'interest_rate_h
        '
        Me.interest_rate_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.interest_rate_h.DataPropertyName = "interest_rate"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.Format = "N2"
        Me.interest_rate_h.DefaultCellStyle = DataGridViewCellStyle33
        Me.interest_rate_h.HeaderText = "Interest Rate"
        Me.interest_rate_h.Name = "interest_rate_h"
        Me.interest_rate_h.ReadOnly = True
        Me.interest_rate_h.Width = 50
        '
        'interest_type_h
        '
        Me.interest_type_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.interest_type_h.DataPropertyName = "interest_type"
        Me.interest_type_h.HeaderText = "Interest Type"
        Me.interest_type_h.Name = "interest_type_h"
        Me.interest_type_h.ReadOnly = True
        Me.interest_type_h.Width = 50
        '
        'DataGridViewLoanHistoryDetail
        '
        Me.DataGridViewLoanHistoryDetail.AllowUserToAddRows = False
        Me.DataGridViewLoanHistoryDetail.AllowUserToDeleteRows = False
        Me.DataGridViewLoanHistoryDetail.AllowUserToResizeColumns = False
        Me.DataGridViewLoanHistoryDetail.AllowUserToResizeRows = False
        Me.DataGridViewLoanHistoryDetail.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanHistoryDetail.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewLoanHistoryDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoanHistoryDetail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.item_no_h, Me.doc_date_h, Me.doc_type_h, Me.doc_num_hd, Me.debit_h, Me.credit_h, Me.balance_h, Me.principal_hd, Me.interest_hd, Me.service_h, Me.fines_h, Me.payment_h, Me.check_in_h, Me.idtran_h, Me.idtrandet_h, Me.idgl4_hd})
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewLoanHistoryDetail.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewLoanHistoryDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoanHistoryDetail.Location = New System.Drawing.Point(3, 154)
        Me.DataGridViewLoanHistoryDetail.Name = "DataGridViewLoanHistoryDetail"
        Me.DataGridViewLoanHistoryDetail.ReadOnly = True
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanHistoryDetail.RowHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewLoanHistoryDetail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewLoanHistoryDetail.Size = New System.Drawing.Size(859, 183)
        Me.DataGridViewLoanHistoryDetail.TabIndex = 1
        '
        'item_no_h
        '
        Me.item_no_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.item_no_h.DataPropertyName = "item_no"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "N0"
        Me.item_no_h.DefaultCellStyle = DataGridViewCellStyle24
        Me.item_no_h.HeaderText = "No."
        Me.item_no_h.Name = "item_no_h"
        Me.item_no_h.ReadOnly = True
        Me.item_no_h.Width = 30
        '
        'doc_date_h
        '
        Me.doc_date_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_date_h.DataPropertyName = "doc_date"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "d"
        Me.doc_date_h.DefaultCellStyle = DataGridViewCellStyle25
        Me.doc_date_h.HeaderText = "Date"
        Me.doc_date_h.Name = "doc_date_h"
        Me.doc_date_h.ReadOnly = True
        Me.doc_date_h.Width = 70
        '
        'doc_type_h
        '
        Me.doc_type_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_type_h.DataPropertyName = "doc_type"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.doc_type_h.DefaultCellStyle = DataGridViewCellStyle26
        Me.doc_type_h.HeaderText = "Ref"
        Me.doc_type_h.Name = "doc_type_h"
        Me.doc_type_h.ReadOnly = True
        Me.doc_type_h.Width = 30
        '
        'doc_num_hd
        '
        Me.doc_num_hd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_num_hd.DataPropertyName = "doc_num"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.doc_num_hd.DefaultCellStyle = DataGridViewCellStyle27
        Me.doc_num_hd.HeaderText = "Number"
        Me.doc_num_hd.Name = "doc_num_hd"
        Me.doc_num_hd.ReadOnly = True
        '
        'debit_h
        '
        Me.debit_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.debit_h.DataPropertyName = "debit"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "N2"
        Me.debit_h.DefaultCellStyle = DataGridViewCellStyle28
        Me.debit_h.HeaderText = "Debit"
        Me.debit_h.Name = "debit_h"
        Me.debit_h.ReadOnly = True
        Me.debit_h.Width = 80
        '
        'credit_h
        '
        Me.credit_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.credit_h.DataPropertyName = "credit"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N2"
        Me.credit_h.DefaultCellStyle = DataGridViewCellStyle29
        Me.credit_h.HeaderText = "Credit"
        Me.credit_h.Name = "credit_h"
        Me.credit_h.ReadOnly = True
        Me.credit_h.Width = 80
        '
        'balance_h
        '
        Me.balance_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.balance_h.DataPropertyName = "balance"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N2"
        Me.balance_h.DefaultCellStyle = DataGridViewCellStyle30
        Me.balance_h.HeaderText = "Principal"
        Me.balance_h.Name = "balance_h"
        Me.balance_h.ReadOnly = True
        Me.balance_h.Width = 90
        '
        'principal_hd
        '
        Me.principal_hd.DataPropertyName = "principal"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        Me.principal_hd.DefaultCellStyle = DataGridViewCellStyle5
        Me.principal_hd.HeaderText = "Principal"
        Me.principal_hd.Name = "principal_hd"
        Me.principal_hd.ReadOnly = True
        Me.principal_hd.Visible = False
        '
        'interest_hd
        '
        Me.interest_hd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.interest_hd.DataPropertyName = "interest"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        Me.interest_hd.DefaultCellStyle = DataGridViewCellStyle8
        Me.interest_hd.HeaderText = "Interest"
        Me.interest_hd.Name = "interest_hd"
        Me.interest_hd.ReadOnly = True
        Me.interest_hd.Width = 70
        '
        'service_h
        '
        Me.service_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.service_h.DataPropertyName = "service"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        Me.service_h.DefaultCellStyle = DataGridViewCellStyle9
        Me.service_h.HeaderText = "Service"
        Me.service_h.Name = "service_h"
        Me.service_h.ReadOnly = True
        Me.service_h.Width = 70
        '
        'fines_h
        '
        Me.fines_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.fines_h.DataPropertyName = "fines"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        Me.fines_h.DefaultCellStyle = DataGridViewCellStyle10
        Me.fines_h.HeaderText = "Fines"
        Me.fines_h.Name = "fines_h"
        Me.fines_h.ReadOnly = True
        Me.fines_h.Width = 70
        '
        'payment_h
        '
        Me.payment_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.payment_h.DataPropertyName = "payment"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        Me.payment_h.DefaultCellStyle = DataGridViewCellStyle11
        Me.payment_h.HeaderText = "Payment"
        Me.payment_h.Name = "payment_h"
        Me.payment_h.ReadOnly = True
        Me.payment_h.Width = 80
        '
        'check_in_h
        '
        Me.check_in_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.check_in_h.DataPropertyName = "check_in"
        Me.check_in_h.HeaderText = "Chk"
        Me.check_in_h.Name = "check_in_h"
        Me.check_in_h.ReadOnly = True
        Me.check_in_h.Width = 30
        '
        'idtran_h
        '
        Me.idtran_h.DataPropertyName = "idtran"
        Me.idtran_h.HeaderText = "idtran"
        Me.idtran_h.Name = "idtran_h"
        Me.idtran_h.ReadOnly = True
        Me.idtran_h.Visible = False
        '
        'idtrandet_h
        '
        Me.idtrandet_h.DataPropertyName = "idtrandet"
        Me.idtrandet_h.HeaderText = "idtrandet"
        Me.idtrandet_h.Name = "idtrandet_h"
        Me.idtrandet_h.ReadOnly = True
        Me.idtrandet_h.Visible = False
        '
        'idgl4_hd
        '
        Me.idgl4_hd.DataPropertyName = "idgl4"
        Me.idgl4_hd.HeaderText = "idgl4"
        Me.idgl4_hd.Name = "idgl4_hd"
        Me.idgl4_hd.ReadOnly = True
        Me.idgl4_hd.Visible = False
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.ColumnCount = 9
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonPrintLoanHistory, 7, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxLineNumberLoanHistory, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label16, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonPrintLedgerLoan2, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonPassbookLoanCustom2, 5, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 366)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(865, 41)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'ButtonPrintLoanHistory
        '
        Me.ButtonPrintLoanHistory.Location = New System.Drawing.Point(737, 3)
        Me.ButtonPrintLoanHistory.Name = "ButtonPrintLoanHistory"
        Me.ButtonPrintLoanHistory.Size = New System.Drawing.Size(105, 23)
        Me.ButtonPrintLoanHistory.TabIndex = 5
        Me.ButtonPrintLoanHistory.Text = "Print Passbook-F8"
        Me.ButtonPrintLoanHistory.UseVisualStyleBackColor = True
        Me.ButtonPrintLoanHistory.Visible = False
        '
        'TextBoxLineNumberLoanHistory
        '
        Me.TextBoxLineNumberLoanHistory.Location = New System.Drawing.Point(350, 3)
        Me.TextBoxLineNumberLoanHistory.MaxLength = 2
        Me.TextBoxLineNumberLoanHistory.Name = "TextBoxLineNumberLoanHistory"
        Me.TextBoxLineNumberLoanHistory.Size = New System.Drawing.Size(44, 20)
        Me.TextBoxLineNumberLoanHistory.TabIndex = 3
        Me.TextBoxLineNumberLoanHistory.Text = "1"
        Me.TextBoxLineNumberLoanHistory.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Location = New System.Drawing.Point(401, 6)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 29)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Line Number"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonPrintLedgerLoan2
        '
        Me.ButtonPrintLedgerLoan2.Location = New System.Drawing.Point(475, 3)
        Me.ButtonPrintLedgerLoan2.Name = "ButtonPrintLedgerLoan2"
        Me.ButtonPrintLedgerLoan2.Size = New System.Drawing.Size(100, 35)
        Me.ButtonPrintLedgerLoan2.TabIndex = 6
        Me.ButtonPrintLedgerLoan2.Text = "Ledger"
        Me.ButtonPrintLedgerLoan2.UseVisualStyleBackColor = True
        '
        'ButtonPassbookLoanCustom2
        '
        Me.ButtonPassbookLoanCustom2.Location = New System.Drawing.Point(601, 3)
        Me.ButtonPassbookLoanCustom2.Name = "ButtonPassbookLoanCustom2"
        Me.ButtonPassbookLoanCustom2.Size = New System.Drawing.Size(110, 35)
        Me.ButtonPassbookLoanCustom2.TabIndex = 8
        Me.ButtonPassbookLoanCustom2.Text = "Print Passbook"
        Me.ButtonPassbookLoanCustom2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.ColumnCount = 6
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxServiceBalance2, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxInterestBalance2, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxPrincipalBalance2, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label18, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 343)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(859, 20)
        Me.TableLayoutPanel4.TabIndex = 3
        '
        'TextBoxServiceBalance2
        '
        Me.TextBoxServiceBalance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.TextBoxServiceBalance2.Location = New System.Drawing.Point(562, 0)
    End Sub

End Class
