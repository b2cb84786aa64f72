Partial Class frmClientVerification3
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        ComboBoxGroup_Area.Name = "ComboBoxGroup_Area"
        ComboBoxGroup_Area.Size = New System.Drawing.Size(174, 21)
        ComboBoxGroup_Area.TabIndex = 8
        '
        'ButtonType
        '
        ButtonType.Enabled = False
        ButtonType.Location = New System.Drawing.Point(435, 143)
        ButtonType.Name = "ButtonType"
        ButtonType.Size = New System.Drawing.Size(75, 23)
        ButtonType.TabIndex = 26
        ButtonType.Text = "Type"
        ButtonType.UseVisualStyleBackColor = True
        '
        'ComboBoxClientType
        '
        ComboBoxClientType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboBoxClientType.Enabled = False
        ComboBoxClientType.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        ComboBoxClientType.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboBoxClientType.FormattingEnabled = True
        ComboBoxClientType.Location = New System.Drawing.Point(535, 143)
        ComboBoxClientType.Name = "ComboBoxClientType"
        ComboBoxClientType.Size = New System.Drawing.Size(174, 21)
        ComboBoxClientType.TabIndex = 27
        '
        'ButtonGroup
        '
        ButtonGroup.Enabled = False
        ButtonGroup.Location = New System.Drawing.Point(435, 172)
        ButtonGroup.Name = "ButtonGroup"
        ButtonGroup.Size = New System.Drawing.Size(75, 23)
        ButtonGroup.TabIndex = 28
        ButtonGroup.Text = "Group"
        ButtonGroup.UseVisualStyleBackColor = True
        '
        'ButtonCluster
        '
        ButtonCluster.Enabled = False
        ButtonCluster.Location = New System.Drawing.Point(435, 201)
        ButtonCluster.Name = "ButtonCluster"
        ButtonCluster.Size = New System.Drawing.Size(75, 23)
        ButtonCluster.TabIndex = 29
        ButtonCluster.Text = "Cluster"
        ButtonCluster.UseVisualStyleBackColor = True
        '
        'ButtonRank
        '
        ButtonRank.Enabled = False
        ButtonRank.Location = New System.Drawing.Point(435, 230)
        ButtonRank.Name = "ButtonRank"
        ButtonRank.Size = New System.Drawing.Size(75, 23)
        ButtonRank.TabIndex = 30
        ButtonRank.Text = "Rank"
        ButtonRank.UseVisualStyleBackColor = True
        '
        'ButtonBranch
        '
        ButtonBranch.Enabled = False
        ButtonBranch.Location = New System.Drawing.Point(3, 230)
        ButtonBranch.Name = "ButtonBranch"
        ButtonBranch.Size = New System.Drawing.Size(75, 23)
        ButtonBranch.TabIndex = 31
        ButtonBranch.Text = "Branch"
        ButtonBranch.UseVisualStyleBackColor = True
        '
        'TabPageLoanCurrent
        '
        TabPageLoanCurrent.BackColor = System.Drawing.Color.WhiteSmoke
        TabPageLoanCurrent.Controls.Add(Me.TableLayoutPanelLoan)
        TabPageLoanCurrent.Location = New System.Drawing.Point(4, 34)
        TabPageLoanCurrent.Name = "TabPageLoanCurrent"
        TabPageLoanCurrent.Padding = New System.Windows.Forms.Padding(3)
        TabPageLoanCurrent.Size = New System.Drawing.Size(871, 410)
        TabPageLoanCurrent.TabIndex = 7
        TabPageLoanCurrent.Text = "Current Loan"
        TabPageLoanCurrent.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelLoan
        '
        TableLayoutPanelLoan.BackColor = System.Drawing.Color.WhiteSmoke
        TableLayoutPanelLoan.ColumnCount = 1
        TableLayoutPanelLoan.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanelLoan.Controls.Add(Me.DataGridViewLoansDetails, 0, 1)
        TableLayoutPanelLoan.Controls.Add(Me.DataGridViewLoans, 0, 0)
        TableLayoutPanelLoan.Controls.Add(Me.TableLayoutPanel3, 0, 3)
        TableLayoutPanelLoan.Controls.Add(Me.TableLayoutPanel8, 0, 2)
        TableLayoutPanelLoan.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanelLoan.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanelLoan.Margin = New System.Windows.Forms.Padding(0)
        TableLayoutPanelLoan.Name = "TableLayoutPanelLoan"
        TableLayoutPanelLoan.RowCount = 4
        TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanelLoan.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanelLoan.Size = New System.Drawing.Size(865, 404)
        TableLayoutPanelLoan.TabIndex = 0
        '
        'DataGridViewLoansDetails
        '
        DataGridViewLoansDetails.AllowUserToAddRows = False
        DataGridViewLoansDetails.AllowUserToDeleteRows = False
        DataGridViewLoansDetails.AllowUserToResizeColumns = False
        DataGridViewLoansDetails.AllowUserToResizeRows = False
        DataGridViewLoansDetails.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewLoansDetails.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle17.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewLoansDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        DataGridViewLoansDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewLoansDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.item_no, Me.doc_date, Me.doc_type_loan, Me.doc_num_loan, Me.debit_loan, Me.credit_loan, Me.balance_loan, Me.principal_loan, Me.interest_loan, Me.service, Me.fines, Me.payment, Me.check_in_loan, Me.idtran, Me.idtrandet_loan, Me.idgl4_loan})
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewLoansDetails.DefaultCellStyle = DataGridViewCellStyle18
        DataGridViewLoansDetails.Dock = System.Windows.Forms.DockStyle.Fill
        DataGridViewLoansDetails.Location = New System.Drawing.Point(3, 154)
        DataGridViewLoansDetails.Name = "DataGridViewLoansDetails"
        DataGridViewLoansDetails.ReadOnly = True
        DataGridViewLoansDetails.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewLoansDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        DataGridViewLoansDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGridViewLoansDetails.Size = New System.Drawing.Size(859, 192)
        DataGridViewLoansDetails.TabIndex = 7
        '
        'item_no
        '
        item_no.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        item_no.DataPropertyName = "item_no"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N0"
        DataGridViewCellStyle20.NullValue = Nothing
        item_no.DefaultCellStyle = DataGridViewCellStyle20
        item_no.HeaderText = "No."
        item_no.Name = "item_no"
        item_no.ReadOnly = True
        item_no.Width = 30
        '
        'doc_date
        '
        doc_date.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        doc_date.DataPropertyName = "doc_date"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "d"
        DataGridViewCellStyle21.NullValue = Nothing
        doc_date.DefaultCellStyle = DataGridViewCellStyle21
        doc_date.HeaderText = "Date"
        doc_date.Name = "doc_date"
        doc_date.ReadOnly = True
        doc_date.Width = 70
        '
        'doc_type_loan
        '
        doc_type_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        doc_type_loan.DataPropertyName = "doc_type"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        doc_type_loan.DefaultCellStyle = DataGridViewCellStyle22
        doc_type_loan.HeaderText = "Ref"
        doc_type_loan.Name = "doc_type_loan"
        doc_type_loan.ReadOnly = True
        doc_type_loan.Width = 30
        '
        'doc_num_loan
        '
        doc_num_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        doc_num_loan.DataPropertyName = "doc_num"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        doc_num_loan.DefaultCellStyle = DataGridViewCellStyle23
        doc_num_loan.HeaderText = "Number"
        doc_num_loan.Name = "doc_num_loan"
        doc_num_loan.ReadOnly = True
        doc_num_loan.Width = 80
        '
        'debit_loan
        '
        debit_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        debit_loan.DataPropertyName = "debit"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "N2"
        DataGridViewCellStyle24.NullValue = Nothing
        debit_loan.DefaultCellStyle = DataGridViewCellStyle24
        debit_loan.HeaderText = "Debit"
        debit_loan.Name = "debit_loan"
        debit_loan.ReadOnly = True
        debit_loan.Width = 80
        '
        'credit_loan
        '
        credit_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        credit_loan.DataPropertyName = "credit"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "N2"
        DataGridViewCellStyle25.NullValue = Nothing
        credit_loan.DefaultCellStyle = DataGridViewCellStyle25
        credit_loan.HeaderText = "Credit"
        credit_loan.Name = "credit_loan"
        credit_loan.ReadOnly = True
        credit_loan.Width = 80
        '
        'balance_loan
        '
        balance_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        balance_loan.DataPropertyName = "balance"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "N2"
        DataGridViewCellStyle26.NullValue = Nothing
        balance_loan.DefaultCellStyle = DataGridViewCellStyle26
        balance_loan.HeaderText = "Principal"
        balance_loan.Name = "balance_loan"
        balance_loan.ReadOnly = True
        balance_loan.Width = 90
        '
        'principal_loan
        '
        principal_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        principal_loan.DataPropertyName = "principal"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "N2"
        DataGridViewCellStyle27.NullValue = Nothing
        principal_loan.DefaultCellStyle = DataGridViewCellStyle27
        principal_loan.HeaderText = "Principal"
        principal_loan.Name = "principal_loan"
        principal_loan.ReadOnly = True
        principal_loan.Visible = False
        principal_loan.Width = 80
        '
        'interest_loan
        '
        interest_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        interest_loan.DataPropertyName = "interest"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "N2"
        DataGridViewCellStyle28.NullValue = Nothing
        interest_loan.DefaultCellStyle = DataGridViewCellStyle28
        interest_loan.HeaderText = "Interest"
        interest_loan.Name = "interest_loan"
        interest_loan.ReadOnly = True
        interest_loan.Width = 70
        '
        'service
        '
        service.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        service.DataPropertyName = "service"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N2"
        DataGridViewCellStyle29.NullValue = Nothing
        service.DefaultCellStyle = DataGridViewCellStyle29
        service.HeaderText = "Service"
        service.Name = "service"
        service.ReadOnly = True
        service.Width = 70
        '
        'fines
        '
        fines.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        fines.DataPropertyName = "fines"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N2"
        fines.DefaultCellStyle = DataGridViewCellStyle30
        fines.HeaderText = "Fines"
        fines.Name = "fines"
        fines.ReadOnly = True
        fines.Width = 70
        '
        'payment
        '
        payment.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        payment.DataPropertyName = "payment"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "N2"
        DataGridViewCellStyle31.NullValue = Nothing
        payment.DefaultCellStyle = DataGridViewCellStyle31
        payment.HeaderText = "Payment"
        payment.Name = "payment"
        payment.ReadOnly = True
        payment.Width = 80
        '
        'check_in_loan
        '
        check_in_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        check_in_loan.DataPropertyName = "check_in"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        check_in_loan.DefaultCellStyle = DataGridViewCellStyle32
        check_in_loan.HeaderText = "Chk"
        check_in_loan.Name = "check_in_loan"
        check_in_loan.ReadOnly = True
        check_in_loan.Width = 30
        '
        'idtran
        '
        idtran.DataPropertyName = "idtran"
        idtran.HeaderText = "idtran"
        idtran.Name = "idtran"
        idtran.ReadOnly = True
        idtran.Visible = False
        '
        'idtrandet_loan
        '
        idtrandet_loan.DataPropertyName = "idtrandet"
        idtrandet_loan.HeaderText = "idtrandet"
        idtrandet_loan.Name = "idtrandet_loan"
        idtrandet_loan.ReadOnly = True
        idtrandet_loan.Visible = False
        '
        'idgl4_loan
        '
        idgl4_loan.DataPropertyName = "idgl4"
        idgl4_loan.HeaderText = "idgl4"
        idgl4_loan.Name = "idgl4_loan"
        idgl4_loan.ReadOnly = True
        idgl4_loan.Visible = False
        '
        'DataGridViewLoans
        '
        DataGridViewLoans.AllowUserToAddRows = False
        DataGridViewLoans.AllowUserToDeleteRows = False
        DataGridViewLoans.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        DataGridViewLoans.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewLoans.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewLoans.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        DataGridViewLoans.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewLoans.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num1, Me.short_name, Me.total_loan_amount, Me.date_granted, Me.maturity, Me.amortization, Me.terms, Me.addon, Me.service_add_on, Me.diminishing, Me.service_amount, Me.service_rate, Me.idloan, Me.idgl41, Me.idclient, Me.interest, Me.service_fee, Me.closed, Me.principal, Me.loan_amount, Me.interest_rate, Me.interest_type})
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewLoans.DefaultCellStyle = DataGridViewCellStyle34
        DataGridViewLoans.Dock = System.Windows.Forms.DockStyle.Fill
        DataGridViewLoans.GridColor = System.Drawing.Color.White
        DataGridViewLoans.Location = New System.Drawing.Point(3, 3)
        DataGridViewLoans.Name = "DataGridViewLoans"
        DataGridViewLoans.ReadOnly = True
        DataGridViewLoans.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewLoans.RowHeadersDefaultCellStyle = DataGridViewCellStyle35
        DataGridViewLoans.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGridViewLoans.Size = New System.Drawing.Size(859, 145)
        DataGridViewLoans.TabIndex = 6
        '
        'doc_num1
        '
        doc_num1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        doc_num1.DataPropertyName = "doc_num"
        doc_num1.HeaderText = "Reference"
        doc_num1.Name = "doc_num1"
        doc_num1.ReadOnly = True
        doc_num1.Width = 80
        '
        'short_name
        '
        short_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        short_name.DataPropertyName = "short_name"
        short_name.HeaderText = "Loan Type"
        short_name.Name = "short_name"
        short_name.ReadOnly = True
        '
        'total_loan_amount
        '
        total_loan_amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        total_loan_amount.DataPropertyName = "total_loan_amount"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.Format = "N2"
        DataGridViewCellStyle36.NullValue = Nothing
        total_loan_amount.DefaultCellStyle = DataGridViewCellStyle36
        total_loan_amount.HeaderText = "Total Loan"
        total_loan_amount.Name = "total_loan_amount"
        total_loan_amount.ReadOnly = True
        total_loan_amount.Width = 80
        '
        'date_granted
        '
        date_granted.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        date_granted.DataPropertyName = "date_granted"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle37.Format = "MMM-dd-yyyy"
        DataGridViewCellStyle37.NullValue = Nothing
        date_granted.DefaultCellStyle = DataGridViewCellStyle37
        date_granted.HeaderText = "Granted"
        date_granted.Name = "date_granted"
        date_granted.ReadOnly = True
        date_granted.Width = 80
        '
        'maturity
        '
        maturity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        maturity.DataPropertyName = "maturity"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle38.Format = "MMM-dd-yyyy"
        maturity.DefaultCellStyle = DataGridViewCellStyle38
        maturity.HeaderText = "Maturity"
        maturity.Name = "maturity"
        maturity.ReadOnly = True
        maturity.Width = 80
        '
        'amortization
        '
        amortization.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        amortization.DataPropertyName = "amortization"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle39.Format = "N2"
        DataGridViewCellStyle39.NullValue = Nothing
        amortization.DefaultCellStyle = DataGridViewCellStyle39
        amortization.HeaderText = "Amortization"
        amortization.Name = "amortization"
        amortization.ReadOnly = True
        amortization.Width = 80
        '
        'terms
        '
        terms.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        terms.DataPropertyName = "terms"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle40.Format = "N2"
        DataGridViewCellStyle40.NullValue = Nothing
        terms.DefaultCellStyle = DataGridViewCellStyle40
        terms.HeaderText = "Terms"
        terms.Name = "terms"
        terms.ReadOnly = True
        terms.Width = 50
        '
        'addon
        '
        addon.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        addon.DataPropertyName = "addon"
        addon.HeaderText = "Add Interest"
        addon.Name = "addon"
        addon.ReadOnly = True
        addon.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        addon.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        addon.Width = 50
        '
        'service_add_on
        '
        service_add_on.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        service_add_on.DataPropertyName = "service_add_on"
        service_add_on.HeaderText = "Add Service"
        service_add_on.Name = "service_add_on"
        service_add_on.ReadOnly = True
        service_add_on.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        service_add_on.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        service_add_on.Width = 50
        '
        'diminishing
        '
        diminishing.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        diminishing.DataPropertyName = "diminishing"
        diminishing.HeaderText = "Dim"
        diminishing.Name = "diminishing"
        diminishing.ReadOnly = True
        diminishing.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        diminishing.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        diminishing.Width = 40
        '
        'service_amount
        '
        service_amount.DataPropertyName = "service_amount"
        service_amount.HeaderText = "service_amount"
        service_amount.Name = "service_amount"
        service_amount.ReadOnly = True
        service_amount.Visible = False
        service_amount.Width = 107
        '
        'service_rate
        '
        service_rate.DataPropertyName = "service_rate"
        service_rate.HeaderText = "service_rate"
        service_rate.Name = "service_rate"
        service_rate.ReadOnly = True
        service_rate.Visible = False
        service_rate.Width = 90
        '
        'idloan
        '
        idloan.DataPropertyName = "idloan"
        idloan.HeaderText = "idloan"
        idloan.Name = "idloan"
        idloan.ReadOnly = True
        idloan.Visible = False
        idloan.Width = 60
        '
        'idgl41
        '
        idgl41.DataPropertyName = "idgl4"
        idgl41.HeaderText = "idgl4"
        idgl41.Name = "idgl41"
        idgl41.ReadOnly = True
        idgl41.Visible = False
        idgl41.Width = 54
        '
        'idclient
        '
        idclient.DataPropertyName = "idclient"
        idclient.HeaderText = "idclient"
        idclient.Name = "idclient"
        idclient.ReadOnly = True
        idclient.Visible = False
        idclient.Width = 65
        '
        'interest
        '
        interest.DataPropertyName = "interest"
        interest.HeaderText = "interest"
        interest.Name = "interest"
        interest.ReadOnly = True
        interest.Visible = False
        interest.Width = 66
        '
        'service_fee
        '
        service_fee.DataPropertyName = "service_fee"
        service_fee.HeaderText = "service_fee"
        service_fee.Name = "service_fee"
        service_fee.ReadOnly = True
        service_fee.Visible = False
        service_fee.Width = 87
        '
        'closed
        '
        closed.DataPropertyName = "closed"
        closed.HeaderText = "closed"
        closed.Name = "closed"
        closed.ReadOnly = True
        closed.Visible = False
        closed.Width = 63
        '
        'principal
        '
        principal.DataPropertyName = "principal"
        principal.HeaderText = "principal"
        principal.Name = "principal"
        principal.ReadOnly = True
        principal.Visible = False
        principal.Width = 71
        '
        'loan_amount
        '
        loan_amount.DataPropertyName = "loan_amount"
        loan_amount.HeaderText = "Loan Amount"
        loan_amount.Name = "loan_amount"
        loan_amount.ReadOnly = True
        loan_amount.Visible = False
        loan_amount.Width = 88
        '
        'interest_rate
        '
        interest_rate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        interest_rate.DataPropertyName = "interest_rate"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle41.Format = "N2"
        interest_rate.DefaultCellStyle = DataGridViewCellStyle41
        interest_rate.HeaderText = "Interest Rate"
        interest_rate.Name = "interest_rate"
        interest_rate.ReadOnly = True
        interest_rate.Width = 50
        '
        'interest_type
        '
        interest_type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        interest_type.DataPropertyName = "interest_type"
        interest_type.HeaderText = "Interest Type"
        interest_type.Name = "interest_type"
        interest_type.ReadOnly = True
        interest_type.Width = 50
        '
        'TableLayoutPanel3
        '
        TableLayoutPanel3.AutoSize = True
        TableLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        TableLayoutPanel3.ColumnCount = 14
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel3.Controls.Add(Me.ButtonPassbookLoanCustom, 10, 0)
        TableLayoutPanel3.Controls.Add(Me.ButtonNotes, 4, 0)
        TableLayoutPanel3.Controls.Add(Me.ButtonCoMaker, 3, 0)
        TableLayoutPanel3.Controls.Add(Me.ButtonAmortization, 2, 0)
        TableLayoutPanel3.Controls.Add(Me.Label7, 8, 0)
        TableLayoutPanel3.Controls.Add(Me.TextBoxLineNumberLoans, 7, 0)
        TableLayoutPanel3.Controls.Add(Me.ButtonPrintLedgerLoan, 6, 0)
        TableLayoutPanel3.Controls.Add(Me.ButtonInterestComputation, 1, 0)
        TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel3.Location = New System.Drawing.Point(0, 375)
        TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        TableLayoutPanel3.Name = "TableLayoutPanel3"
        TableLayoutPanel3.RowCount = 1
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel3.Size = New System.Drawing.Size(865, 29)
        TableLayoutPanel3.TabIndex = 2
        '
        'ButtonPassbookLoanCustom
        '
        ButtonPassbookLoanCustom.Location = New System.Drawing.Point(712, 3)
        ButtonPassbookLoanCustom.Name = "ButtonPassbookLoanCustom"
        ButtonPassbookLoanCustom.Size = New System.Drawing.Size(110, 23)
        ButtonPassbookLoanCustom.TabIndex = 4
        ButtonPassbookLoanCustom.Text = "Passbook-F8"
        ButtonPassbookLoanCustom.UseVisualStyleBackColor = True
        '
        'ButtonNotes
        '
        ButtonNotes.Location = New System.Drawing.Point(359, 3)
        ButtonNotes.Name = "ButtonNotes"
        ButtonNotes.Size = New System.Drawing.Size(75, 23)
        ButtonNotes.TabIndex = 7
        ButtonNotes.Text = "Notes"
        ButtonNotes.UseVisualStyleBackColor = True
        '
        'ButtonCoMaker
        '
        ButtonCoMaker.Location = New System.Drawing.Point(252, 3)
        ButtonCoMaker.Name = "ButtonCoMaker"
        ButtonCoMaker.Size = New System.Drawing.Size(101, 23)
        ButtonCoMaker.TabIndex = 8
        ButtonCoMaker.Text = "Co-Maker Index"
        ButtonCoMaker.UseVisualStyleBackColor = True
        '
        'ButtonAmortization
        '
        ButtonAmortization.Location = New System.Drawing.Point(171, 3)
        ButtonAmortization.Name = "ButtonAmortization"
        ButtonAmortization.Size = New System.Drawing.Size(75, 23)
        ButtonAmortization.TabIndex = 9
        ButtonAmortization.Text = "Amortization"
        ButtonAmortization.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Label7.Location = New System.Drawing.Point(572, 6)
        Label7.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(113, 17)
        Label7.TabIndex = 3
        Label7.Text = "Next Line Number-F12"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxLineNumberLoans
        '
        TextBoxLineNumberLoans.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBoxLineNumberLoans.Location = New System.Drawing.Point(521, 3)
        TextBoxLineNumberLoans.MaxLength = 2
        TextBoxLineNumberLoans.Name = "TextBoxLineNumberLoans"
        TextBoxLineNumberLoans.Size = New System.Drawing.Size(44, 20)
        TextBoxLineNumberLoans.TabIndex = 2
        TextBoxLineNumberLoans.Text = "1"
        TextBoxLineNumberLoans.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonPrintLedgerLoan
        '
        ButtonPrintLedgerLoan.Location = New System.Drawing.Point(440, 3)
        ButtonPrintLedgerLoan.Name = "ButtonPrintLedgerLoan"
        ButtonPrintLedgerLoan.Size = New System.Drawing.Size(75, 23)
        ButtonPrintLedgerLoan.TabIndex = 6
        ButtonPrintLedgerLoan.Text = "Ledger"
        ButtonPrintLedgerLoan.UseVisualStyleBackColor = True
        '
        'ButtonInterestComputation
        '
        ButtonInterestComputation.Location = New System.Drawing.Point(37, 3)
        ButtonInterestComputation.Name = "ButtonInterestComputation"
        ButtonInterestComputation.Size = New System.Drawing.Size(128, 23)
        ButtonInterestComputation.TabIndex = 10
        ButtonInterestComputation.Text = "Interest Computation F9"
        ButtonInterestComputation.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        TableLayoutPanel8.AutoSize = True
        TableLayoutPanel8.ColumnCount = 6
        TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 438.0!))
        TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel8.Controls.Add(Me.Label17, 1, 0)
        TableLayoutPanel8.Controls.Add(Me.TextBoxInterestBalance, 2, 0)
        TableLayoutPanel8.Controls.Add(Me.TextBoxServiceBalance, 3, 0)
        TableLayoutPanel8.Controls.Add(Me.TextBoxPrincipalBalance, 4, 0)
        TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel8.Location = New System.Drawing.Point(3, 352)
        TableLayoutPanel8.Name = "TableLayoutPanel8"
        TableLayoutPanel8.RowCount = 1
        TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel8.Size = New System.Drawing.Size(859, 20)
        TableLayoutPanel8.TabIndex = 3
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.Location = New System.Drawing.Point(441, 0)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(36, 13)
        Label17.TabIndex = 3
        Label17.Text = "Totals"
        '
        'TextBoxInterestBalance
        '
        TextBoxInterestBalance.BackColor = System.Drawing.Color.White
        TextBoxInterestBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBoxInterestBalance.ForeColor = System.Drawing.Color.Black
        TextBoxInterestBalance.Location = New System.Drawing.Point(480, 0)
        TextBoxInterestBalance.Margin = New System.Windows.Forms.Padding(0)
        TextBoxInterestBalance.Name = "TextBoxInterestBalance"
        TextBoxInterestBalance.ReadOnly = True
        TextBoxInterestBalance.Size = New System.Drawing.Size(70, 20)
        TextBoxInterestBalance.TabIndex = 1
        TextBoxInterestBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxServiceBalance
        '
        TextBoxServiceBalance.BackColor = System.Drawing.Color.White
        TextBoxServiceBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBoxServiceBalance.ForeColor = System.Drawing.Color.Black
        TextBoxServiceBalance.Location = New System.Drawing.Point(550, 0)
        TextBoxServiceBalance.Margin = New System.Windows.Forms.Padding(0)
        TextBoxServiceBalance.Name = "TextBoxServiceBalance"
        TextBoxServiceBalance.ReadOnly = True
        TextBoxServiceBalance.Size = New System.Drawing.Size(70, 20)
        TextBoxServiceBalance.TabIndex = 0
        TextBoxServiceBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxPrincipalBalance
        '
        TextBoxPrincipalBalance.BackColor = System.Drawing.Color.White
        TextBoxPrincipalBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBoxPrincipalBalance.ForeColor = System.Drawing.Color.Black
        TextBoxPrincipalBalance.Location = New System.Drawing.Point(620, 0)
        TextBoxPrincipalBalance.Margin = New System.Windows.Forms.Padding(0)
        TextBoxPrincipalBalance.Name = "TextBoxPrincipalBalance"
        TextBoxPrincipalBalance.ReadOnly = True
        TextBoxPrincipalBalance.Size = New System.Drawing.Size(90, 20)
        TextBoxPrincipalBalance.TabIndex = 2
        TextBoxPrincipalBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        TextBoxPrincipalBalance.Visible = False
        '
        'TabPageLoanHistory
        '
        TabPageLoanHistory.BackColor = System.Drawing.Color.WhiteSmoke
        TabPageLoanHistory.Controls.Add(Me.TableLayoutPanel5)
        TabPageLoanHistory.Location = New System.Drawing.Point(4, 34)
        TabPageLoanHistory.Name = "TabPageLoanHistory"
        TabPageLoanHistory.Padding = New System.Windows.Forms.Padding(3)
        TabPageLoanHistory.Size = New System.Drawing.Size(871, 410)
        TabPageLoanHistory.TabIndex = 8
        TabPageLoanHistory.Text = "Loan History"
        TabPageLoanHistory.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        TableLayoutPanel5.ColumnCount = 1
        TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel5.Controls.Add(Me.DataGridViewLoanHistory, 0, 0)
        TableLayoutPanel5.Controls.Add(Me.DataGridViewLoanHistoryDetail, 0, 1)
        TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel6, 0, 3)
        TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel5.Name = "TableLayoutPanel5"
        TableLayoutPanel5.RowCount = 4
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel5.Size = New System.Drawing.Size(865, 404)
        TableLayoutPanel5.TabIndex = 0
        '
        'DataGridViewLoanHistory
        '
        DataGridViewLoanHistory.AllowUserToAddRows = False
        DataGridViewLoanHistory.AllowUserToDeleteRows = False
        DataGridViewLoanHistory.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle48.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewLoanHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle48
        DataGridViewLoanHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewLoanHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num_h, Me.short_name_h, Me.total_loan_amount_h, Me.date_granted_h, Me.maturity_h, Me.amortization_h, Me.terms_h, Me.addon_h, Me.service_add_on_h, Me.diminishing_h, Me.service_amount_h, Me.service_rate_h, Me.idloan_h, Me.idgl4_h, Me.idclient_h, Me.interest_h, Me.service_fee_h, Me.closed_h, Me.principal_h, Me.loan_amount_h, Me.interest_rate_h, Me.interest_type_h})
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle49.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle49.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle49.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle49.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle49.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewLoanHistory.DefaultCellStyle = DataGridViewCellStyle49
        DataGridViewLoanHistory.Dock = System.Windows.Forms.DockStyle.Fill
        DataGridViewLoanHistory.Location = New System.Drawing.Point(3, 3)
        DataGridViewLoanHistory.Name = "DataGridViewLoanHistory"
        DataGridViewLoanHistory.ReadOnly = True
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle50.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle50.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle50.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle50.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle50.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewLoanHistory.RowHeadersDefaultCellStyle = DataGridViewCellStyle50
        DataGridViewLoanHistory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        DataGridViewLoanHistory.Size = New System.Drawing.Size(859, 145)
        DataGridViewLoanHistory.TabIndex = 0
        '
        'doc_num_h
        '
        doc_num_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        doc_num_h.DataPropertyName = "doc_num"
        doc_num_h.HeaderText = "Reference"
        doc_num_h.Name = "doc_num_h"
        doc_num_h.ReadOnly = True
        doc_num_h.Width = 80
        '
        'short_name_h
        '
        short_name_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        short_name_h.DataPropertyName = "short_name"
        short_name_h.HeaderText = "Loan Type"
        short_name_h.Name = "short_name_h"
        short_name_h.ReadOnly = True
        '
        'total_loan_amount_h
        '
        total_loan_amount_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        total_loan_amount_h.DataPropertyName = "total_loan_amount"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle42.Format = "N2"
        total_loan_amount_h.DefaultCellStyle = DataGridViewCellStyle42
        total_loan_amount_h.HeaderText = "Total Loan"
        total_loan_amount_h.Name = "total_loan_amount_h"
        total_loan_amount_h.ReadOnly = True
        total_loan_amount_h.Width = 80
        '
        'date_granted_h
        '
        date_granted_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        date_granted_h.DataPropertyName = "date_granted"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle43.Format = "MMM-dd-yyyy"
        date_granted_h.DefaultCellStyle = DataGridViewCellStyle43
        date_granted_h.HeaderText = "Granted"
        date_granted_h.Name = "date_granted_h"
        date_granted_h.ReadOnly = True
        date_granted_h.Width = 80
        '
        'maturity_h
        '
        maturity_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        maturity_h.DataPropertyName = "maturity"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle44.Format = "MMM-dd-yyyy"
        maturity_h.DefaultCellStyle = DataGridViewCellStyle44
        maturity_h.HeaderText = "Maturity"
        maturity_h.Name = "maturity_h"
        maturity_h.ReadOnly = True
        maturity_h.Width = 80
        '
        'amortization_h
        '
        amortization_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        amortization_h.DataPropertyName = "amortization"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle45.Format = "N2"
        amortization_h.DefaultCellStyle = DataGridViewCellStyle45
        amortization_h.HeaderText = "Amortization"
        amortization_h.Name = "amortization_h"
        amortization_h.ReadOnly = True
        amortization_h.Width = 80
        '
        'terms_h
        '
        terms_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        terms_h.DataPropertyName = "terms"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle46.Format = "N2"
        terms_h.DefaultCellStyle = DataGridViewCellStyle46
        terms_h.HeaderText = "Terms"
        terms_h.Name = "terms_h"
        terms_h.ReadOnly = True
        terms_h.Width = 50
        '
        'addon_h
        '
        addon_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        addon_h.DataPropertyName = "addon"
        addon_h.HeaderText = "Add Interest"
        addon_h.Name = "addon_h"
        addon_h.ReadOnly = True
        addon_h.Width = 50
        '
        'service_add_on_h
        '
        service_add_on_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        service_add_on_h.DataPropertyName = "service_add_on"
        service_add_on_h.HeaderText = "Add Service"
        service_add_on_h.Name = "service_add_on_h"
        service_add_on_h.ReadOnly = True
        service_add_on_h.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        service_add_on_h.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        service_add_on_h.Width = 50
        '
        'diminishing_h
        '
        diminishing_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        diminishing_h.DataPropertyName = "diminishing"
        diminishing_h.HeaderText = "Dim"
        diminishing_h.Name = "diminishing_h"
        diminishing_h.ReadOnly = True
        diminishing_h.Width = 40
        '
        'service_amount_h
        '
        service_amount_h.DataPropertyName = "service_amount"
        service_amount_h.HeaderText = "service_amount"
        service_amount_h.Name = "service_amount_h"
        service_amount_h.ReadOnly = True
        service_amount_h.Visible = False
        '
        'service_rate_h
        '
        service_rate_h.DataPropertyName = "service_rate"
        service_rate_h.HeaderText = "service_rate"
        service_rate_h.Name = "service_rate_h"
        service_rate_h.ReadOnly = True
        service_rate_h.Visible = False
        '
        'idloan_h
        '
        idloan_h.DataPropertyName = "idloan"
        idloan_h.HeaderText = "idloan"
        idloan_h.Name = "idloan_h"
        idloan_h.ReadOnly = True
        idloan_h.Visible = False
        '
        'idgl4_h
        '
        idgl4_h.DataPropertyName = "idgl4"
        idgl4_h.HeaderText = "idgl4"
        idgl4_h.Name = "idgl4_h"
        idgl4_h.ReadOnly = True
        idgl4_h.Visible = False
        '
        'idclient_h
        '
        idclient_h.DataPropertyName = "idclient"
        idclient_h.HeaderText = "idclient"
        idclient_h.Name = "idclient_h"
        idclient_h.ReadOnly = True
        idclient_h.Visible = False
        '
        'interest_h
        '
        interest_h.DataPropertyName = "interest"
        interest_h.HeaderText = "interest"
        interest_h.Name = "interest_h"
        interest_h.ReadOnly = True
        interest_h.Visible = False
        '
        'service_fee_h
        '
        service_fee_h.DataPropertyName = "service_fee"
        service_fee_h.HeaderText = "service_fee"
        service_fee_h.Name = "service_fee_h"
        service_fee_h.ReadOnly = True
        service_fee_h.Visible = False
        '
        'closed_h
        '
        closed_h.DataPropertyName = "closed"
        closed_h.HeaderText = "closed"
        closed_h.Name = "closed_h"
        closed_h.ReadOnly = True
        closed_h.Visible = False
        '
        'principal_h
        '
        principal_h.DataPropertyName = "principal"
        principal_h.HeaderText = "principal"
        principal_h.Name = "principal_h"
        principal_h.ReadOnly = True
        principal_h.Visible = False
        '
        'loan_amount_h
        '
        loan_amount_h.DataPropertyName = "loan_amount"
        loan_amount_h.HeaderText = "loan_amount"
        loan_amount_h.Name = "loan_amount_h"
        loan_amount_h.ReadOnly = True
        loan_amount_h.Visible = False
        '
        'interest_rate_h
        '
        interest_rate_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        interest_rate_h.DataPropertyName = "interest_rate"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle47.Format = "N2"
        interest_rate_h.DefaultCellStyle = DataGridViewCellStyle47
        interest_rate_h.HeaderText = "Interest Rate"
        interest_rate_h.Name = "interest_rate_h"
        interest_rate_h.ReadOnly = True
        interest_rate_h.Width = 50
        '
        'interest_type_h
        '
        interest_type_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        interest_type_h.DataPropertyName = "interest_type"
        interest_type_h.HeaderText = "Interest Type"
        interest_type_h.Name = "interest_type_h"
        interest_type_h.ReadOnly = True
        interest_type_h.Width = 50
        '
        'DataGridViewLoanHistoryDetail
        '
        DataGridViewLoanHistoryDetail.AllowUserToAddRows = False
        DataGridViewLoanHistoryDetail.AllowUserToDeleteRows = False
        DataGridViewLoanHistoryDetail.AllowUserToResizeColumns = False
        DataGridViewLoanHistoryDetail.AllowUserToResizeRows = False
        DataGridViewLoanHistoryDetail.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle51.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle51.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle51.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle51.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle51.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewLoanHistoryDetail.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle51
        DataGridViewLoanHistoryDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    End Sub

End Class
