Partial Class frmClientVerification4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle82 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle114 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle92 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle84 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle85 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle86 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle87 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle88 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle89 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle90 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle91 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle105 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle106 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle107 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle108 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle109 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle110 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle111 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoans.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle35
        Me.DataGridViewLoans.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoans.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num1, Me.short_name, Me.total_loan_amount, Me.loan_amount, Me.date_granted, Me.maturity, Me.amortization, Me.terms, Me.addon, Me.service_add_on, Me.diminishing, Me.service_amount, Me.service_rate, Me.idloan, Me.idgl41, Me.idclient, Me.interest, Me.service_fee, Me.closed, Me.principal, Me.interest_rate, Me.interest_type})
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewLoans.DefaultCellStyle = DataGridViewCellStyle36
        Me.DataGridViewLoans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoans.GridColor = System.Drawing.Color.White
        Me.DataGridViewLoans.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewLoans.Name = "DataGridViewLoans"
        Me.DataGridViewLoans.ReadOnly = True
        Me.DataGridViewLoans.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle37.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoans.RowHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.DataGridViewLoans.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewLoans.Size = New System.Drawing.Size(859, 145)
        Me.DataGridViewLoans.TabIndex = 6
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
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 349)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(865, 36)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'ButtonPassbookLoanCustom
        '
        Me.ButtonPassbookLoanCustom.Location = New System.Drawing.Point(712, 3)
        Me.ButtonPassbookLoanCustom.Name = "ButtonPassbookLoanCustom"
        Me.ButtonPassbookLoanCustom.Size = New System.Drawing.Size(110, 30)
        Me.ButtonPassbookLoanCustom.TabIndex = 4
        Me.ButtonPassbookLoanCustom.Text = "Passbook-F8"
        Me.ButtonPassbookLoanCustom.UseVisualStyleBackColor = True
        '
        'ButtonNotes
        '
        Me.ButtonNotes.Location = New System.Drawing.Point(359, 3)
        Me.ButtonNotes.Name = "ButtonNotes"
        Me.ButtonNotes.Size = New System.Drawing.Size(75, 30)
        Me.ButtonNotes.TabIndex = 7
        Me.ButtonNotes.Text = "Notes"
        Me.ButtonNotes.UseVisualStyleBackColor = True
        '
        'ButtonCoMaker
        '
        Me.ButtonCoMaker.Location = New System.Drawing.Point(258, 3)
        Me.ButtonCoMaker.Name = "ButtonCoMaker"
        Me.ButtonCoMaker.Size = New System.Drawing.Size(95, 30)
        Me.ButtonCoMaker.TabIndex = 8
        Me.ButtonCoMaker.Text = "Co-Maker Index"
        Me.ButtonCoMaker.UseVisualStyleBackColor = True
        '
        'ButtonAmortization
        '
        Me.ButtonAmortization.Location = New System.Drawing.Point(177, 3)
        Me.ButtonAmortization.Name = "ButtonAmortization"
        Me.ButtonAmortization.Size = New System.Drawing.Size(75, 30)
        Me.ButtonAmortization.TabIndex = 9
        Me.ButtonAmortization.Text = "Amortization"
        Me.ButtonAmortization.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(572, 6)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 24)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Next Line Number-F12"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxLineNumberLoans
        '
        Me.TextBoxLineNumberLoans.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLineNumberLoans.Location = New System.Drawing.Point(521, 3)
        Me.TextBoxLineNumberLoans.MaxLength = 2
        Me.TextBoxLineNumberLoans.Name = "TextBoxLineNumberLoans"
        Me.TextBoxLineNumberLoans.Size = New System.Drawing.Size(44, 20)
        Me.TextBoxLineNumberLoans.TabIndex = 2
        Me.TextBoxLineNumberLoans.Text = "1"
        Me.TextBoxLineNumberLoans.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonPrintLedgerLoan
        '
        Me.ButtonPrintLedgerLoan.Location = New System.Drawing.Point(440, 3)
        Me.ButtonPrintLedgerLoan.Name = "ButtonPrintLedgerLoan"
        Me.ButtonPrintLedgerLoan.Size = New System.Drawing.Size(75, 30)
        Me.ButtonPrintLedgerLoan.TabIndex = 6
        Me.ButtonPrintLedgerLoan.Text = "Ledger"
        Me.ButtonPrintLedgerLoan.UseVisualStyleBackColor = True
        '
        'ButtonInterestComputation
        '
        Me.ButtonInterestComputation.Location = New System.Drawing.Point(43, 3)
        Me.ButtonInterestComputation.Name = "ButtonInterestComputation"
        Me.ButtonInterestComputation.Size = New System.Drawing.Size(128, 30)
        Me.ButtonInterestComputation.TabIndex = 10
        Me.ButtonInterestComputation.Text = "Interest Computation F9"
        Me.ButtonInterestComputation.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.AutoSize = True
        Me.TableLayoutPanel8.ColumnCount = 6
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 438.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Label17, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TextBoxInterestBalance, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TextBoxServiceBalance, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TextBoxPrincipalBalance, 4, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 326)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(859, 20)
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
        'TabPageLoanHistory
        '
        Me.TabPageLoanHistory.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageLoanHistory.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPageLoanHistory.Location = New System.Drawing.Point(4, 34)
        Me.TabPageLoanHistory.Name = "TabPageLoanHistory"
        Me.TabPageLoanHistory.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageLoanHistory.Size = New System.Drawing.Size(871, 388)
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
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(865, 382)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'DataGridViewLoanHistory
        '
        Me.DataGridViewLoanHistory.AllowUserToAddRows = False
        Me.DataGridViewLoanHistory.AllowUserToDeleteRows = False
        Me.DataGridViewLoanHistory.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.DataGridViewLoanHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoanHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num_h, Me.short_name_h, Me.total_loan_amount_h, Me.date_granted_h, Me.maturity_h, Me.amortization_h, Me.terms_h, Me.addon_h, Me.service_add_on_h, Me.diminishing_h, Me.service_amount_h, Me.service_rate_h, Me.idloan_h, Me.idgl4_h, Me.idclient_h, Me.interest_h, Me.service_fee_h, Me.closed_h, Me.principal_h, Me.loan_amount_h, Me.interest_rate_h, Me.interest_type_h})
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle63.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle63.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle63.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle63.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle63.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewLoanHistory.DefaultCellStyle = DataGridViewCellStyle63
        Me.DataGridViewLoanHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoanHistory.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewLoanHistory.Name = "DataGridViewLoanHistory"
        Me.DataGridViewLoanHistory.ReadOnly = True
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle64.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle64.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle64.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle64.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle64.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanHistory.RowHeadersDefaultCellStyle = DataGridViewCellStyle64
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
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle39.Format = "N2"
        Me.total_loan_amount_h.DefaultCellStyle = DataGridViewCellStyle39
        Me.total_loan_amount_h.HeaderText = "Total Loan"
        Me.total_loan_amount_h.Name = "total_loan_amount_h"
        Me.total_loan_amount_h.ReadOnly = True
        Me.total_loan_amount_h.Width = 80
        '
        'date_granted_h
        '
        Me.date_granted_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.date_granted_h.DataPropertyName = "date_granted"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle40.Format = "MMM-dd-yyyy"
        Me.date_granted_h.DefaultCellStyle = DataGridViewCellStyle40
        Me.date_granted_h.HeaderText = "Granted"
        Me.date_granted_h.Name = "date_granted_h"
        Me.date_granted_h.ReadOnly = True
        Me.date_granted_h.Width = 80
        '
        'maturity_h
        '
        Me.maturity_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.maturity_h.DataPropertyName = "maturity"
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle65.Format = "MMM-dd-yyyy"
        Me.maturity_h.DefaultCellStyle = DataGridViewCellStyle65
        Me.maturity_h.HeaderText = "Maturity"
        Me.maturity_h.Name = "maturity_h"
        Me.maturity_h.ReadOnly = True
        Me.maturity_h.Width = 80
        '
        'amortization_h
        '
        Me.amortization_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.amortization_h.DataPropertyName = "amortization"
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle66.Format = "N2"
        Me.amortization_h.DefaultCellStyle = DataGridViewCellStyle66
        Me.amortization_h.HeaderText = "Amortization"
        Me.amortization_h.Name = "amortization_h"
        Me.amortization_h.ReadOnly = True
        Me.amortization_h.Width = 80
        '
        'terms_h
        '
        Me.terms_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.terms_h.DataPropertyName = "terms"
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle67.Format = "N2"
        Me.terms_h.DefaultCellStyle = DataGridViewCellStyle67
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
        DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle68.Format = "N2"
        Me.interest_rate_h.DefaultCellStyle = DataGridViewCellStyle68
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
        DataGridViewCellStyle82.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle82.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle82.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle82.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle82.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle82.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle82.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanHistoryDetail.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle82
        Me.DataGridViewLoanHistoryDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoanHistoryDetail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.item_no_h, Me.doc_date_h, Me.doc_type_h, Me.doc_num_hd, Me.debit_h, Me.credit_h, Me.balance_h, Me.principal_hd, Me.interest_hd, Me.service_h, Me.fines_h, Me.payment_h, Me.check_in_h, Me.idtran_h, Me.idtrandet_h, Me.idgl4_hd})
        DataGridViewCellStyle114.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle114.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle114.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle114.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle114.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle114.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle114.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewLoanHistoryDetail.DefaultCellStyle = DataGridViewCellStyle114
        Me.DataGridViewLoanHistoryDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoanHistoryDetail.Location = New System.Drawing.Point(3, 154)
        Me.DataGridViewLoanHistoryDetail.Name = "DataGridViewLoanHistoryDetail"
        Me.DataGridViewLoanHistoryDetail.ReadOnly = True
        DataGridViewCellStyle92.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle92.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle92.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle92.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle92.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle92.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle92.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanHistoryDetail.RowHeadersDefaultCellStyle = DataGridViewCellStyle92
        Me.DataGridViewLoanHistoryDetail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewLoanHistoryDetail.Size = New System.Drawing.Size(859, 170)
        Me.DataGridViewLoanHistoryDetail.TabIndex = 1
        '
        'item_no_h
        '
        Me.item_no_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.item_no_h.DataPropertyName = "item_no"
        DataGridViewCellStyle83.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle83.Format = "N0"
        Me.item_no_h.DefaultCellStyle = DataGridViewCellStyle83
        Me.item_no_h.HeaderText = "No."
        Me.item_no_h.Name = "item_no_h"
        Me.item_no_h.ReadOnly = True
        Me.item_no_h.Width = 30
        '
        'doc_date_h
        '
        Me.doc_date_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_date_h.DataPropertyName = "doc_date"
        DataGridViewCellStyle84.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle84.Format = "d"
        Me.doc_date_h.DefaultCellStyle = DataGridViewCellStyle84
        Me.doc_date_h.HeaderText = "Date"
        Me.doc_date_h.Name = "doc_date_h"
        Me.doc_date_h.ReadOnly = True
        Me.doc_date_h.Width = 70
        '
        'doc_type_h
        '
        Me.doc_type_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_type_h.DataPropertyName = "doc_type"
        DataGridViewCellStyle85.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.doc_type_h.DefaultCellStyle = DataGridViewCellStyle85
        Me.doc_type_h.HeaderText = "Ref"
        Me.doc_type_h.Name = "doc_type_h"
        Me.doc_type_h.ReadOnly = True
        Me.doc_type_h.Width = 30
        '
        'doc_num_hd
        '
        Me.doc_num_hd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_num_hd.DataPropertyName = "doc_num"
        DataGridViewCellStyle86.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.doc_num_hd.DefaultCellStyle = DataGridViewCellStyle86
        Me.doc_num_hd.HeaderText = "Number"
        Me.doc_num_hd.Name = "doc_num_hd"
        Me.doc_num_hd.ReadOnly = True
        Me.doc_num_hd.Width = 80
        '
        'debit_h
        '
        Me.debit_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.debit_h.DataPropertyName = "debit"
        DataGridViewCellStyle87.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle87.Format = "N2"
        Me.debit_h.DefaultCellStyle = DataGridViewCellStyle87
        Me.debit_h.HeaderText = "Debit"
        Me.debit_h.Name = "debit_h"
        Me.debit_h.ReadOnly = True
        Me.debit_h.Width = 80
        '
        'credit_h
        '
        Me.credit_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.credit_h.DataPropertyName = "credit"
        DataGridViewCellStyle88.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle88.Format = "N2"
        Me.credit_h.DefaultCellStyle = DataGridViewCellStyle88
        Me.credit_h.HeaderText = "Credit"
        Me.credit_h.Name = "credit_h"
        Me.credit_h.ReadOnly = True
        Me.credit_h.Width = 80
        '
        'balance_h
        '
        Me.balance_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.balance_h.DataPropertyName = "balance"
        DataGridViewCellStyle89.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle89.Format = "N2"
        Me.balance_h.DefaultCellStyle = DataGridViewCellStyle89
        Me.balance_h.HeaderText = "Principal"
        Me.balance_h.Name = "balance_h"
        Me.balance_h.ReadOnly = True
        Me.balance_h.Width = 90
        '
        'principal_hd
        '
        Me.principal_hd.DataPropertyName = "principal"
        DataGridViewCellStyle90.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle90.Format = "N2"
        Me.principal_hd.DefaultCellStyle = DataGridViewCellStyle90
        Me.principal_hd.HeaderText = "Principal"
        Me.principal_hd.Name = "principal_hd"
        Me.principal_hd.ReadOnly = True
        Me.principal_hd.Visible = False
        '
        'interest_hd
        '
        Me.interest_hd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.interest_hd.DataPropertyName = "interest"
        DataGridViewCellStyle91.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle91.Format = "N2"
        Me.interest_hd.DefaultCellStyle = DataGridViewCellStyle91
        Me.interest_hd.HeaderText = "Interest"
        Me.interest_hd.Name = "interest_hd"
        Me.interest_hd.ReadOnly = True
        Me.interest_hd.Width = 70
        '
        'service_h
        '
        Me.service_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.service_h.DataPropertyName = "service"
        DataGridViewCellStyle105.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle105.Format = "N2"
        Me.service_h.DefaultCellStyle = DataGridViewCellStyle105
        Me.service_h.HeaderText = "Service"
        Me.service_h.Name = "service_h"
        Me.service_h.ReadOnly = True
        Me.service_h.Width = 70
        '
        'fines_h
        '
        Me.fines_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.fines_h.DataPropertyName = "fines"
        DataGridViewCellStyle106.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle106.Format = "N2"
        Me.fines_h.DefaultCellStyle = DataGridViewCellStyle106
        Me.fines_h.HeaderText = "Fines"
        Me.fines_h.Name = "fines_h"
        Me.fines_h.ReadOnly = True
        Me.fines_h.Width = 70
        '
        'payment_h
        '
        Me.payment_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.payment_h.DataPropertyName = "payment"
        DataGridViewCellStyle107.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle107.Format = "N2"
        Me.payment_h.DefaultCellStyle = DataGridViewCellStyle107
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
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 353)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(865, 29)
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
        Me.TextBoxLineNumberLoanHistory.Location = New System.Drawing.Point(375, 3)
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
        Me.Label16.Location = New System.Drawing.Point(426, 6)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(67, 17)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Line Number"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonPrintLedgerLoan2
        '
        Me.ButtonPrintLedgerLoan2.Location = New System.Drawing.Point(500, 3)
        Me.ButtonPrintLedgerLoan2.Name = "ButtonPrintLedgerLoan2"
        Me.ButtonPrintLedgerLoan2.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrintLedgerLoan2.TabIndex = 6
        Me.ButtonPrintLedgerLoan2.Text = "Ledger"
        Me.ButtonPrintLedgerLoan2.UseVisualStyleBackColor = True
        '
        'ButtonPassbookLoanCustom2
        '
        Me.ButtonPassbookLoanCustom2.Location = New System.Drawing.Point(601, 3)
        Me.ButtonPassbookLoanCustom2.Name = "ButtonPassbookLoanCustom2"
        Me.ButtonPassbookLoanCustom2.Size = New System.Drawing.Size(110, 23)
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
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 330)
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
        Me.TextBoxServiceBalance2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxServiceBalance2.Name = "TextBoxServiceBalance2"
        Me.TextBoxServiceBalance2.Size = New System.Drawing.Size(75, 20)
        Me.TextBoxServiceBalance2.TabIndex = 0
        Me.TextBoxServiceBalance2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxInterestBalance2
        '
        Me.TextBoxInterestBalance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.TextBoxInterestBalance2.Location = New System.Drawing.Point(482, 0)
        Me.TextBoxInterestBalance2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxInterestBalance2.Name = "TextBoxInterestBalance2"
        Me.TextBoxInterestBalance2.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxInterestBalance2.TabIndex = 1
        Me.TextBoxInterestBalance2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxPrincipalBalance2
        '
        Me.TextBoxPrincipalBalance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.TextBoxPrincipalBalance2.Location = New System.Drawing.Point(400, 0)
        Me.TextBoxPrincipalBalance2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxPrincipalBalance2.Name = "TextBoxPrincipalBalance2"
        Me.TextBoxPrincipalBalance2.Size = New System.Drawing.Size(82, 20)
        Me.TextBoxPrincipalBalance2.TabIndex = 2
        Me.TextBoxPrincipalBalance2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(353, 0)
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
        Me.TabPageDebitAccounts.Size = New System.Drawing.Size(871, 388)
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
        Me.TableLayoutPanelDebitAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelDebitAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelDebitAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelDebitAccounts.Size = New System.Drawing.Size(865, 382)
        Me.TableLayoutPanelDebitAccounts.TabIndex = 0
        '
        'DataGridViewDebitAccounts
        '
        Me.DataGridViewDebitAccounts.AllowUserToAddRows = False
        Me.DataGridViewDebitAccounts.AllowUserToDeleteRows = False
        Me.DataGridViewDebitAccounts.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle108.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle108.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle108.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle108.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle108.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle108.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle108.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDebitAccounts.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle108
        Me.DataGridViewDebitAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDebitAccounts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.reference, Me.account, Me.gl4_code, Me.closed1, Me.idaccount_register, Me.idgl4})
        DataGridViewCellStyle109.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle109.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle109.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle109.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle109.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle109.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle109.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewDebitAccounts.DefaultCellStyle = DataGridViewCellStyle109
        Me.DataGridViewDebitAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDebitAccounts.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewDebitAccounts.Name = "DataGridViewDebitAccounts"
        Me.DataGridViewDebitAccounts.ReadOnly = True
        DataGridViewCellStyle110.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle110.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle110.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle110.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle110.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle110.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle110.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDebitAccounts.RowHeadersDefaultCellStyle = DataGridViewCellStyle110
        Me.DataGridViewDebitAccounts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewDebitAccounts.Size = New System.Drawing.Size(859, 150)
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
        DataGridViewCellStyle111.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle111.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle111.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle111.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle111.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle111.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle111.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDebitAccountsDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle111
        Me.DataGridViewDebitAccountsDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    End Sub


End Class
