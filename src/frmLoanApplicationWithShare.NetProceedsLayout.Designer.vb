Partial Class frmLoanApplicationWithShare
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()

        Me.TabPageNetProceeds.Name = "TabPageNetProceeds"
        Me.TabPageNetProceeds.Size = New System.Drawing.Size(874, 410)
        Me.TabPageNetProceeds.TabIndex = 4
        Me.TabPageNetProceeds.Text = "Net Proceeds"
        Me.TabPageNetProceeds.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.dgvTranDet, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel6, 1, 3)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(874, 410)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'dgvTranDet
        '
        Me.dgvTranDet.AllowUserToAddRows = False
        Me.dgvTranDet.AllowUserToDeleteRows = False
        Me.dgvTranDet.BackgroundColor = System.Drawing.Color.White
        Me.dgvTranDet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvTranDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTranDet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num_loan, Me.doc_num_ar, Me.client_code, Me.account_name, Me.gl4_code, Me.gl4_name, Me.debit, Me.credit, Me.debit2, Me.credit2, Me.idtrandet_netproceed, Me.idtran1, Me.idgl4, Me.idclient, Me.idloan, Me.idaccount_register, Me.idloan_previous})
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.Color.ForestGreen
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTranDet.DefaultCellStyle = DataGridViewCellStyle29
        Me.dgvTranDet.Location = New System.Drawing.Point(20, 20)
        Me.dgvTranDet.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvTranDet.Name = "dgvTranDet"
        Me.dgvTranDet.Size = New System.Drawing.Size(724, 160)
        Me.dgvTranDet.StandardTab = True
        Me.dgvTranDet.TabIndex = 1
        '
        'doc_num_loan
        '
        Me.doc_num_loan.DataPropertyName = "doc_num_loan"
        Me.doc_num_loan.HeaderText = "Loan Ref"
        Me.doc_num_loan.Name = "doc_num_loan"
        Me.doc_num_loan.ReadOnly = True
        Me.doc_num_loan.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.doc_num_loan.Width = 75
        '
        'doc_num_ar
        '
        Me.doc_num_ar.DataPropertyName = "doc_num_ar"
        Me.doc_num_ar.HeaderText = "Acct Ref"
        Me.doc_num_ar.Name = "doc_num_ar"
        Me.doc_num_ar.ReadOnly = True
        Me.doc_num_ar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.doc_num_ar.Width = 75
        '
        'client_code
        '
        Me.client_code.DataPropertyName = "client_code"
        Me.client_code.HeaderText = "Code"
        Me.client_code.Name = "client_code"
        Me.client_code.ReadOnly = True
        Me.client_code.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.client_code.Width = 80
        '
        'account_name
        '
        Me.account_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.account_name.DataPropertyName = "account_name"
        Me.account_name.HeaderText = "Name"
        Me.account_name.Name = "account_name"
        Me.account_name.ReadOnly = True
        Me.account_name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'gl4_code
        '
        Me.gl4_code.DataPropertyName = "gl4_code"
        Me.gl4_code.HeaderText = "Code"
        Me.gl4_code.Name = "gl4_code"
        Me.gl4_code.ReadOnly = True
        Me.gl4_code.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.gl4_code.Width = 60
        '
        'gl4_name
        '
        Me.gl4_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gl4_name.DataPropertyName = "gl4_name"
        Me.gl4_name.HeaderText = "Title"
        Me.gl4_name.Name = "gl4_name"
        Me.gl4_name.ReadOnly = True
        Me.gl4_name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'debit
        '
        Me.debit.DataPropertyName = "debit"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "n2"
        Me.debit.DefaultCellStyle = DataGridViewCellStyle30
        Me.debit.HeaderText = "Debit"
        Me.debit.Name = "debit"
        Me.debit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'credit
        '
        Me.credit.DataPropertyName = "credit"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "n2"
        Me.credit.DefaultCellStyle = DataGridViewCellStyle31
        Me.credit.HeaderText = "Credit"
        Me.credit.Name = "credit"
        Me.credit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'debit2
        '
        Me.debit2.DataPropertyName = "debit2"
        Me.debit2.HeaderText = "debit2"
        Me.debit2.Name = "debit2"
        Me.debit2.Visible = False
        '
        'credit2
        '
        Me.credit2.DataPropertyName = "credit2"
        Me.credit2.HeaderText = "credit2"
        Me.credit2.Name = "credit2"
        Me.credit2.Visible = False
        '
        'idtrandet_netproceed
        '
        Me.idtrandet_netproceed.DataPropertyName = "idtrandet_netproceed"
        Me.idtrandet_netproceed.HeaderText = "idtrandet_netproceed"
        Me.idtrandet_netproceed.Name = "idtrandet_netproceed"
        Me.idtrandet_netproceed.Visible = False
        '
        'idtran1
        '
        Me.idtran1.DataPropertyName = "idtran"
        Me.idtran1.HeaderText = "idtran"
        Me.idtran1.Name = "idtran1"
        Me.idtran1.Visible = False
        '
        'idgl4
        '
        Me.idgl4.DataPropertyName = "idgl4"
        Me.idgl4.HeaderText = "idgl4"
        Me.idgl4.Name = "idgl4"
        Me.idgl4.Visible = False
        '
        'idclient
        '
        Me.idclient.DataPropertyName = "idclient"
        Me.idclient.HeaderText = "idclient"
        Me.idclient.Name = "idclient"
        Me.idclient.Visible = False
        '
        'idloan
        '
        Me.idloan.DataPropertyName = "idloan"
        Me.idloan.HeaderText = "idloan"
        Me.idloan.Name = "idloan"
        Me.idloan.Visible = False
        '
        'idaccount_register
        '
        Me.idaccount_register.DataPropertyName = "idaccount_register"
        Me.idaccount_register.HeaderText = "idaccount_register"
        Me.idaccount_register.Name = "idaccount_register"
        Me.idaccount_register.Visible = False
        '
        'idloan_previous
        '
        Me.idloan_previous.DataPropertyName = "idloan_previous"
        Me.idloan_previous.HeaderText = "idloan_previous"
        Me.idloan_previous.Name = "idloan_previous"
        Me.idloan_previous.Visible = False
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.ColumnCount = 10
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonCompute, 9, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonDeleteAll, 6, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonDeleteItem, 6, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonOutstandingLoan, 8, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxTotalCredit, 9, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxTotalDebit, 8, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxNetProceeds, 9, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label24, 8, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label34, 7, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonBank, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxBank, 3, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonCheckNumber, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxCheckNumber, 3, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxCVDocNum, 3, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Label39, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label40, 6, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.CheckBoxNocheck, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonSelectDocNumber, 2, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonCheckVoucher, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonCreditAccount, 8, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonDeleteVoucher, 4, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonViewVoucher, 4, 3)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(23, 203)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 5
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(828, 204)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'ButtonCompute
        '
        Me.ButtonCompute.BackColor = System.Drawing.Color.Gold
        Me.ButtonCompute.Location = New System.Drawing.Point(725, 115)
        Me.ButtonCompute.Name = "ButtonCompute"
        Me.ButtonCompute.Size = New System.Drawing.Size(100, 35)
        Me.ButtonCompute.TabIndex = 0
        Me.ButtonCompute.Text = "Compute"
        Me.ButtonCompute.UseVisualStyleBackColor = False
        '
        'ButtonDeleteAll
        '
        Me.ButtonDeleteAll.Location = New System.Drawing.Point(469, 115)
        Me.ButtonDeleteAll.Name = "ButtonDeleteAll"
        Me.ButtonDeleteAll.Size = New System.Drawing.Size(100, 35)
        Me.ButtonDeleteAll.TabIndex = 7
        Me.ButtonDeleteAll.Text = "Delete All"
        Me.ButtonDeleteAll.UseVisualStyleBackColor = True
        '
        'ButtonDeleteItem
        '
        Me.ButtonDeleteItem.Location = New System.Drawing.Point(469, 74)
        Me.ButtonDeleteItem.Name = "ButtonDeleteItem"
        Me.ButtonDeleteItem.Size = New System.Drawing.Size(100, 35)
        Me.ButtonDeleteItem.TabIndex = 2
        Me.ButtonDeleteItem.Text = "Delete Item"
        Me.ButtonDeleteItem.UseVisualStyleBackColor = True
        '
        'ButtonOutstandingLoan
        '
        Me.ButtonOutstandingLoan.Location = New System.Drawing.Point(617, 115)
        Me.ButtonOutstandingLoan.Name = "ButtonOutstandingLoan"
        Me.ButtonOutstandingLoan.Size = New System.Drawing.Size(100, 35)
        Me.ButtonOutstandingLoan.TabIndex = 3
        Me.ButtonOutstandingLoan.Text = "Outstanding Loan"
        Me.ButtonOutstandingLoan.UseVisualStyleBackColor = True
        '
        'TextBoxTotalCredit
        '
        Me.TextBoxTotalCredit.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxTotalCredit.Location = New System.Drawing.Point(725, 33)
        Me.TextBoxTotalCredit.Name = "TextBoxTotalCredit"
        Me.TextBoxTotalCredit.ReadOnly = True
        Me.TextBoxTotalCredit.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxTotalCredit.TabIndex = 5
        Me.TextBoxTotalCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalDebit
        '
        Me.TextBoxTotalDebit.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalDebit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxTotalDebit.Location = New System.Drawing.Point(617, 33)
        Me.TextBoxTotalDebit.Name = "TextBoxTotalDebit"
        Me.TextBoxTotalDebit.ReadOnly = True
        Me.TextBoxTotalDebit.Size = New System.Drawing.Size(102, 20)
        Me.TextBoxTotalDebit.TabIndex = 6
        Me.TextBoxTotalDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxNetProceeds
        '
        Me.TextBoxNetProceeds.BackColor = System.Drawing.Color.White
        Me.TextBoxNetProceeds.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TextBoxNetProceeds.ForeColor = System.Drawing.Color.Red
        Me.TextBoxNetProceeds.Location = New System.Drawing.Point(725, 74)
        Me.TextBoxNetProceeds.Name = "TextBoxNetProceeds"
        Me.TextBoxNetProceeds.ReadOnly = True
        Me.TextBoxNetProceeds.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxNetProceeds.TabIndex = 1
        Me.TextBoxNetProceeds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(617, 77)
        Me.Label24.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(72, 13)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Net Proceeds"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(575, 36)
        Me.Label34.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(36, 13)
        Me.Label34.TabIndex = 8
        Me.Label34.Text = "Totals"
        '
        'ButtonBank
        '
        Me.ButtonBank.Location = New System.Drawing.Point(131, 33)
        Me.ButtonBank.Name = "ButtonBank"
        Me.ButtonBank.Size = New System.Drawing.Size(100, 35)
        Me.ButtonBank.TabIndex = 11
        Me.ButtonBank.Text = "Bank"
        Me.ButtonBank.UseVisualStyleBackColor = True
        '
        'TextBoxBank
        '
        Me.TextBoxBank.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel6.SetColumnSpan(Me.TextBoxBank, 2)
        Me.TextBoxBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxBank.Location = New System.Drawing.Point(237, 33)
        Me.TextBoxBank.Name = "TextBoxBank"
        Me.TextBoxBank.ReadOnly = True
        Me.TextBoxBank.Size = New System.Drawing.Size(203, 20)
        Me.TextBoxBank.TabIndex = 14
        '
        'ButtonCheckNumber
        '
        Me.ButtonCheckNumber.Location = New System.Drawing.Point(131, 74)
        Me.ButtonCheckNumber.Name = "ButtonCheckNumber"
        Me.ButtonCheckNumber.Size = New System.Drawing.Size(100, 35)
        Me.ButtonCheckNumber.TabIndex = 12
        Me.ButtonCheckNumber.Text = "Check Number"
        Me.ButtonCheckNumber.UseVisualStyleBackColor = True
        '
        'TextBoxCheckNumber
        '
        Me.TextBoxCheckNumber.BackColor = System.Drawing.Color.White
        Me.TextBoxCheckNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxCheckNumber.Location = New System.Drawing.Point(237, 74)
        Me.TextBoxCheckNumber.Name = "TextBoxCheckNumber"
        Me.TextBoxCheckNumber.ReadOnly = True
        Me.TextBoxCheckNumber.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxCheckNumber.TabIndex = 13
        '
        'TextBoxCVDocNum
        '
        Me.TextBoxCVDocNum.BackColor = System.Drawing.Color.White
        Me.TextBoxCVDocNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxCVDocNum.Location = New System.Drawing.Point(237, 115)
        Me.TextBoxCVDocNum.Name = "TextBoxCVDocNum"
        Me.TextBoxCVDocNum.ReadOnly = True
        Me.TextBoxCVDocNum.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxCVDocNum.TabIndex = 10
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.TableLayoutPanel6.SetColumnSpan(Me.Label39, 2)
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label39.Location = New System.Drawing.Point(131, 6)
        Me.Label39.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(112, 19)
        Me.Label39.TabIndex = 18
        Me.Label39.Text = "Check Voucher:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.TableLayoutPanel6.SetColumnSpan(Me.Label40, 2)
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label40.Location = New System.Drawing.Point(469, 6)
        Me.Label40.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(103, 19)
        Me.Label40.TabIndex = 19
        Me.Label40.Text = "Net Proceeds:"
        '
        'CheckBoxNocheck
        '
        Me.CheckBoxNocheck.AutoSize = True
        Me.CheckBoxNocheck.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.CheckBoxNocheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxNocheck.Location = New System.Drawing.Point(25, 74)
        Me.CheckBoxNocheck.Name = "CheckBoxNocheck"
        Me.CheckBoxNocheck.Size = New System.Drawing.Size(71, 17)
        Me.CheckBoxNocheck.TabIndex = 21
        Me.CheckBoxNocheck.Text = "No Check"
        Me.CheckBoxNocheck.UseVisualStyleBackColor = True
        '
        'ButtonSelectDocNumber
        '
        Me.ButtonSelectDocNumber.BackColor = System.Drawing.Color.Gold
        Me.ButtonSelectDocNumber.Location = New System.Drawing.Point(131, 115)
        Me.ButtonSelectDocNumber.Name = "ButtonSelectDocNumber"
        Me.ButtonSelectDocNumber.Size = New System.Drawing.Size(100, 45)
        Me.ButtonSelectDocNumber.TabIndex = 20
        Me.ButtonSelectDocNumber.Text = "Create Selected CV Number"
        Me.ButtonSelectDocNumber.UseVisualStyleBackColor = False
        '
        'ButtonCheckVoucher
        '
        Me.ButtonCheckVoucher.Location = New System.Drawing.Point(25, 115)
        Me.ButtonCheckVoucher.Name = "ButtonCheckVoucher"
        Me.ButtonCheckVoucher.Size = New System.Drawing.Size(100, 45)
        Me.ButtonCheckVoucher.TabIndex = 9
        Me.ButtonCheckVoucher.Text = "Create Next CV Number"
        Me.ButtonCheckVoucher.UseVisualStyleBackColor = True
        '
        'ButtonCreditAccount
        '
        Me.ButtonCreditAccount.Location = New System.Drawing.Point(617, 166)
        Me.ButtonCreditAccount.Name = "ButtonCreditAccount"
        Me.ButtonCreditAccount.Size = New System.Drawing.Size(100, 35)
        Me.ButtonCreditAccount.TabIndex = 22
        Me.ButtonCreditAccount.Text = "Credit Account"
        Me.ButtonCreditAccount.UseVisualStyleBackColor = True
        '
        'ButtonDeleteVoucher
        '
        Me.ButtonDeleteVoucher.Location = New System.Drawing.Point(343, 74)
        Me.ButtonDeleteVoucher.Name = "ButtonDeleteVoucher"
        Me.ButtonDeleteVoucher.Size = New System.Drawing.Size(100, 35)
        Me.ButtonDeleteVoucher.TabIndex = 17
        Me.ButtonDeleteVoucher.Text = "Delete Voucher"
        Me.ButtonDeleteVoucher.UseVisualStyleBackColor = True
        '
        'ButtonViewVoucher
        '
        Me.ButtonViewVoucher.BackColor = System.Drawing.Color.Gold
        Me.ButtonViewVoucher.Location = New System.Drawing.Point(343, 115)
        Me.ButtonViewVoucher.Name = "ButtonViewVoucher"
        Me.ButtonViewVoucher.Size = New System.Drawing.Size(100, 45)
        Me.ButtonViewVoucher.TabIndex = 16
        Me.ButtonViewVoucher.Text = "Post Voucher to Release Loan"
        Me.ButtonViewVoucher.UseVisualStyleBackColor = False
        '
        'TabPageOtherDetails
        '
        Me.TabPageOtherDetails.Controls.Add(Me.TableLayoutPanelOtherDetails)
        Me.TabPageOtherDetails.Location = New System.Drawing.Point(4, 32)
        Me.TabPageOtherDetails.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageOtherDetails.Name = "TabPageOtherDetails"
        Me.TabPageOtherDetails.Size = New System.Drawing.Size(874, 410)
        Me.TabPageOtherDetails.TabIndex = 3
        Me.TabPageOtherDetails.Text = "Other Details"
        Me.TabPageOtherDetails.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelOtherDetails
        '
        Me.TableLayoutPanelOtherDetails.AutoSize = True
        Me.TableLayoutPanelOtherDetails.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelOtherDetails.ColumnCount = 8
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 173.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 118.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 124.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label26, 1, 10)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxNotes, 2, 10)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.CheckBoxLitigation, 2, 8)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label27, 1, 11)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label28, 1, 12)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label29, 1, 13)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.DateTimePickerDateCreated, 2, 11)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.DateTimePickerLastUpdate, 2, 12)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxCreatedBy, 2, 13)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxSalary, 2, 2)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxPaySlipdeduction, 2, 3)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label30, 1, 2)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label31, 1, 3)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label32, 1, 1)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Panel3, 1, 6)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label33, 3, 2)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxBankWide, 4, 2)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label8, 3, 3)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxPrincipalForward, 4, 3)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label11, 3, 4)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxInterestForward, 4, 4)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxCurrentAmortization, 2, 4)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label38, 1, 4)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label21, 5, 2)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label22, 5, 3)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxShare, 6, 2)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxSavings, 6, 3)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label35, 5, 1)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label46, 5, 5)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxCLPP, 6, 5)
        Me.TableLayoutPanelOtherDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelOtherDetails.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelOtherDetails.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelOtherDetails.Name = "TableLayoutPanelOtherDetails"
        Me.TableLayoutPanelOtherDetails.RowCount = 14
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.Size = New System.Drawing.Size(874, 410)
        Me.TableLayoutPanelOtherDetails.TabIndex = 0
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.ForeColor = System.Drawing.Color.DimGray
        Me.Label26.Location = New System.Drawing.Point(23, 202)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(144, 98)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "Notes"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxNotes
        '
        Me.TableLayoutPanelOtherDetails.SetColumnSpan(Me.TextBoxNotes, 4)
        Me.TextBoxNotes.Location = New System.Drawing.Point(170, 202)
        Me.TextBoxNotes.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxNotes.Multiline = True
        Me.TextBoxNotes.Name = "TextBoxNotes"
        Me.TextBoxNotes.Size = New System.Drawing.Size(426, 98)
        Me.TextBoxNotes.TabIndex = 10
        '
        'CheckBoxLitigation
        '
        Me.CheckBoxLitigation.AutoSize = True
        Me.CheckBoxLitigation.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBoxLitigation.Location = New System.Drawing.Point(170, 185)
        Me.CheckBoxLitigation.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckBoxLitigation.Name = "CheckBoxLitigation"
        Me.CheckBoxLitigation.Size = New System.Drawing.Size(66, 17)
        Me.CheckBoxLitigation.TabIndex = 14
        Me.CheckBoxLitigation.Text = "Litigation"
        Me.CheckBoxLitigation.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.ForeColor = System.Drawing.Color.DimGray
        Me.Label27.Location = New System.Drawing.Point(23, 300)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(144, 24)
        Me.Label27.TabIndex = 16
        Me.Label27.Text = "Date Created"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label28.ForeColor = System.Drawing.Color.DimGray
        Me.Label28.Location = New System.Drawing.Point(23, 324)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(144, 20)
        Me.Label28.TabIndex = 17
        Me.Label28.Text = "Last Update"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.ForeColor = System.Drawing.Color.DimGray
        Me.Label29.Location = New System.Drawing.Point(23, 344)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(144, 66)
        Me.Label29.TabIndex = 18
        Me.Label29.Text = "Created by"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DateTimePickerDateCreated
        '
        Me.DateTimePickerDateCreated.CustomFormat = "MMM dd, yyyy hh:mm tt"
        Me.DateTimePickerDateCreated.Enabled = False
        Me.DateTimePickerDateCreated.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerDateCreated.Location = New System.Drawing.Point(170, 302)
        Me.DateTimePickerDateCreated.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.DateTimePickerDateCreated.Name = "DateTimePickerDateCreated"
        Me.DateTimePickerDateCreated.Size = New System.Drawing.Size(173, 20)
        Me.DateTimePickerDateCreated.TabIndex = 19
        '
        'DateTimePickerLastUpdate
        '
        Me.DateTimePickerLastUpdate.CustomFormat = "MMM dd, yyyy hh:mm tt"
        Me.DateTimePickerLastUpdate.Enabled = False
        Me.DateTimePickerLastUpdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerLastUpdate.Location = New System.Drawing.Point(170, 324)
        Me.DateTimePickerLastUpdate.Margin = New System.Windows.Forms.Padding(0)
        Me.DateTimePickerLastUpdate.Name = "DateTimePickerLastUpdate"
        Me.DateTimePickerLastUpdate.Size = New System.Drawing.Size(173, 20)
        Me.DateTimePickerLastUpdate.TabIndex = 20
        '
        'TextBoxCreatedBy
        '
        Me.TextBoxCreatedBy.BackColor = System.Drawing.Color.White
        Me.TextBoxCreatedBy.Location = New System.Drawing.Point(170, 346)
        Me.TextBoxCreatedBy.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.TextBoxCreatedBy.Name = "TextBoxCreatedBy"
        Me.TextBoxCreatedBy.ReadOnly = True
        Me.TextBoxCreatedBy.Size = New System.Drawing.Size(171, 20)
        Me.TextBoxCreatedBy.TabIndex = 21
        '
        'TextBoxSalary
        '
        Me.TextBoxSalary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxSalary.Location = New System.Drawing.Point(170, 42)
        Me.TextBoxSalary.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxSalary.Name = "TextBoxSalary"
        Me.TextBoxSalary.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxSalary.TabIndex = 22
        Me.TextBoxSalary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxPaySlipdeduction
        '
        Me.TextBoxPaySlipdeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxPaySlipdeduction.Location = New System.Drawing.Point(170, 68)
        Me.TextBoxPaySlipdeduction.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxPaySlipdeduction.Name = "TextBoxPaySlipdeduction"
        Me.TextBoxPaySlipdeduction.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxPaySlipdeduction.TabIndex = 23
        Me.TextBoxPaySlipdeduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Location = New System.Drawing.Point(23, 40)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(144, 26)
        Me.Label30.TabIndex = 24
        Me.Label30.Text = "Salary"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.Location = New System.Drawing.Point(23, 66)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(144, 26)
        Me.Label31.TabIndex = 25
        Me.Label31.Text = "Pay Slip Deduction"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.TableLayoutPanelOtherDetails.SetColumnSpan(Me.Label32, 2)
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Blue
        Me.Label32.Location = New System.Drawing.Point(23, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(317, 20)
        Me.Label32.TabIndex = 26
        Me.Label32.Text = "Deduction Percentage:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanelOtherDetails.SetColumnSpan(Me.Panel3, 6)
        Me.Panel3.Location = New System.Drawing.Point(20, 154)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0, 10, 0, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(824, 1)
        Me.Panel3.TabIndex = 27
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Location = New System.Drawing.Point(346, 40)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(112, 26)
        Me.Label33.TabIndex = 28
        Me.Label33.Text = "Bank Wide"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxBankWide
        '
        Me.TextBoxBankWide.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxBankWide.Location = New System.Drawing.Point(464, 43)
        Me.TextBoxBankWide.Name = "TextBoxBankWide"
        Me.TextBoxBankWide.Size = New System.Drawing.Size(91, 20)
        Me.TextBoxBankWide.TabIndex = 29
        Me.TextBoxBankWide.TabStop = False
        Me.TextBoxBankWide.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(346, 72)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 20)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Principal Fwd Balance"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxPrincipalForward
        '
        Me.TextBoxPrincipalForward.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxPrincipalForward.Location = New System.Drawing.Point(464, 69)
        Me.TextBoxPrincipalForward.Name = "TextBoxPrincipalForward"
        Me.TextBoxPrincipalForward.Size = New System.Drawing.Size(91, 20)
        Me.TextBoxPrincipalForward.TabIndex = 31
        Me.TextBoxPrincipalForward.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Location = New System.Drawing.Point(346, 98)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 20)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Interest Fwd Balance"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxInterestForward
        '
        Me.TextBoxInterestForward.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxInterestForward.Location = New System.Drawing.Point(464, 95)
        Me.TextBoxInterestForward.Name = "TextBoxInterestForward"
        Me.TextBoxInterestForward.Size = New System.Drawing.Size(91, 20)
        Me.TextBoxInterestForward.TabIndex = 33
        Me.TextBoxInterestForward.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxCurrentAmortization
        '
        Me.TextBoxCurrentAmortization.BackColor = System.Drawing.Color.White
        Me.TextBoxCurrentAmortization.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxCurrentAmortization.Location = New System.Drawing.Point(170, 94)
        Me.TextBoxCurrentAmortization.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxCurrentAmortization.Name = "TextBoxCurrentAmortization"
        Me.TextBoxCurrentAmortization.ReadOnly = True
        Me.TextBoxCurrentAmortization.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxCurrentAmortization.TabIndex = 35
        Me.TextBoxCurrentAmortization.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label38.Location = New System.Drawing.Point(23, 92)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(144, 26)
        Me.Label38.TabIndex = 36
        Me.Label38.Text = "Current Amortization"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Location = New System.Drawing.Point(651, 40)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(76, 26)
        Me.Label21.TabIndex = 37
        Me.Label21.Text = "Share"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Location = New System.Drawing.Point(651, 66)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(76, 26)
        Me.Label22.TabIndex = 38
        Me.Label22.Text = "Savings"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxShare
        '
        Me.TextBoxShare.Location = New System.Drawing.Point(733, 43)
        Me.TextBoxShare.Name = "TextBoxShare"
        Me.TextBoxShare.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxShare.TabIndex = 39
        Me.TextBoxShare.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxSavings
        '
        Me.TextBoxSavings.Location = New System.Drawing.Point(733, 69)
        Me.TextBoxSavings.Name = "TextBoxSavings"
        Me.TextBoxSavings.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxSavings.TabIndex = 40
        Me.TextBoxSavings.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.TableLayoutPanelOtherDetails.SetColumnSpan(Me.Label35, 2)
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Blue
        Me.Label35.Location = New System.Drawing.Point(651, 20)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(147, 16)
        Me.Label35.TabIndex = 41
        Me.Label35.Text = "Additional Amortization:"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label46.Location = New System.Drawing.Point(651, 118)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(76, 26)
        Me.Label46.TabIndex = 42
        Me.Label46.Text = "CLPP#"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxCLPP
        '
        Me.TextBoxCLPP.Location = New System.Drawing.Point(733, 121)
        Me.TextBoxCLPP.Name = "TextBoxCLPP"
        Me.TextBoxCLPP.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxCLPP.TabIndex = 43
        '
        'TabPagePDC
        '
        Me.TabPagePDC.Controls.Add(Me.TableLayoutPanel9)
        Me.TabPagePDC.Location = New System.Drawing.Point(4, 32)
        Me.TabPagePDC.Name = "TabPagePDC"
        Me.TabPagePDC.Size = New System.Drawing.Size(874, 410)
        Me.TabPagePDC.TabIndex = 6
        Me.TabPagePDC.Text = "PDC"
        Me.TabPagePDC.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel9.ColumnCount = 3
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.DataGridViewPDC, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel11, 1, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel12, 1, 2)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 4
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 57.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 119.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(874, 410)
        Me.TableLayoutPanel9.TabIndex = 0
        '
        'DataGridViewPDC
        '
        Me.DataGridViewPDC.AllowUserToAddRows = False
        Me.DataGridViewPDC.AllowUserToDeleteRows = False
        Me.DataGridViewPDC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewPDC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewPDC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.pay_no, Me.bankname, Me.bank_account, Me.check_number, Me.check_amount, Me.principal, Me.interest, Me.service_fee, Me.check_date, Me.idloan1, Me.idbank1, Me.idpdc})
        Me.DataGridViewPDC.Location = New System.Drawing.Point(23, 23)
        Me.DataGridViewPDC.Name = "DataGridViewPDC"
        Me.DataGridViewPDC.Size = New System.Drawing.Size(828, 208)
        Me.DataGridViewPDC.TabIndex = 0
        '
        'pay_no
        '
        Me.pay_no.DataPropertyName = "pay_no"
        Me.pay_no.HeaderText = "Pay No."
        Me.pay_no.Name = "pay_no"
        Me.pay_no.ReadOnly = True
        Me.pay_no.Width = 30
        '
        'bankname
        '
        Me.bankname.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.bankname.DataPropertyName = "bankname"
        Me.bankname.HeaderText = "Bank"
        Me.bankname.MaxInputLength = 45
        Me.bankname.Name = "bankname"
        Me.bankname.ReadOnly = True
        '
        'bank_account
        '
        Me.bank_account.DataPropertyName = "bank_account"
        Me.bank_account.HeaderText = "Bank Account"
        Me.bank_account.MaxInputLength = 45
        Me.bank_account.Name = "bank_account"
        '
        'check_number
        '
        Me.check_number.DataPropertyName = "check_number"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.check_number.DefaultCellStyle = DataGridViewCellStyle32
        Me.check_number.HeaderText = "Check Number"
        Me.check_number.MaxInputLength = 45
        Me.check_number.Name = "check_number"
        Me.check_number.Width = 80
        '
        'check_amount
        '
        Me.check_amount.DataPropertyName = "check_amount"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.Format = "n2"
        Me.check_amount.DefaultCellStyle = DataGridViewCellStyle33
        Me.check_amount.HeaderText = "Check Amount"
        Me.check_amount.Name = "check_amount"
        Me.check_amount.ReadOnly = True
        '
        'principal
        '
        Me.principal.DataPropertyName = "principal"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Format = "n2"
        Me.principal.DefaultCellStyle = DataGridViewCellStyle34
        Me.principal.HeaderText = "Principal"
        Me.principal.MaxInputLength = 15
        Me.principal.Name = "principal"
        Me.principal.Width = 80
        '
        'interest
        '
        Me.interest.DataPropertyName = "interest"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.Format = "n2"
        Me.interest.DefaultCellStyle = DataGridViewCellStyle35
        Me.interest.HeaderText = "Interest"
        Me.interest.MaxInputLength = 15
        Me.interest.Name = "interest"
        Me.interest.Width = 80
        '
        'service_fee
        '
        Me.service_fee.DataPropertyName = "service_fee"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.Format = "n2"
        Me.service_fee.DefaultCellStyle = DataGridViewCellStyle36
        Me.service_fee.HeaderText = "Service Fee"
        Me.service_fee.MaxInputLength = 10
        Me.service_fee.Name = "service_fee"
        Me.service_fee.Width = 80
        '
        'check_date
        '
        Me.check_date.DataPropertyName = "check_date"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle37.Format = "d"
        Me.check_date.DefaultCellStyle = DataGridViewCellStyle37
        Me.check_date.HeaderText = "Check Date"
        Me.check_date.Name = "check_date"
        Me.check_date.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.check_date.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'idloan1
        '
        Me.idloan1.DataPropertyName = "idloan"
        Me.idloan1.HeaderText = "idloan"
        Me.idloan1.Name = "idloan1"
        Me.idloan1.ReadOnly = True
        Me.idloan1.Visible = False
        '
        'idbank1
        '
        Me.idbank1.DataPropertyName = "idbank"
        Me.idbank1.HeaderText = "idbank1"
        Me.idbank1.Name = "idbank1"
        Me.idbank1.ReadOnly = True
        Me.idbank1.Visible = False
        '
        'idpdc
        '
        Me.idpdc.DataPropertyName = "idpdc"
        Me.idpdc.HeaderText = "idpdc"
        Me.idpdc.Name = "idpdc"
        Me.idpdc.Visible = False
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.AutoSize = True
        Me.TableLayoutPanel11.ColumnCount = 4
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.Controls.Add(Me.Label41, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.ButtonSelectBank, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxBankName, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxBankAccount, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.ButtonCreatePDC, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label42, 0, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxCheckNumberPDC, 1, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.ButtonAddCheck, 2, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Label45, 0, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxNumberCheckToIssue, 1, 3)
    End Sub

End Class
