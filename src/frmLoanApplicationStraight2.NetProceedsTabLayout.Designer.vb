Partial Class frmLoanApplicationStraight2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'client_code
        '
        Me.client_code.HeaderText = "Code"
        Me.client_code.Name = "client_code"
        Me.client_code.ReadOnly = True
        Me.client_code.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.client_code.Width = 38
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
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "n2"
        Me.debit.DefaultCellStyle = DataGridViewCellStyle20
        Me.debit.HeaderText = "Debit"
        Me.debit.Name = "debit"
        Me.debit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'credit
        '
        Me.credit.DataPropertyName = "credit"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "n2"
        Me.credit.DefaultCellStyle = DataGridViewCellStyle21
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
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(23, 252)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 5
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(874, 199)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'ButtonCompute
        '
        Me.ButtonCompute.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ButtonCompute.Location = New System.Drawing.Point(771, 115)
        Me.ButtonCompute.Name = "ButtonCompute"
        Me.ButtonCompute.Size = New System.Drawing.Size(100, 35)
        Me.ButtonCompute.TabIndex = 0
        Me.ButtonCompute.Text = "Compute"
        Me.ButtonCompute.UseVisualStyleBackColor = False
        '
        'ButtonDeleteAll
        '
        Me.ButtonDeleteAll.Location = New System.Drawing.Point(515, 115)
        Me.ButtonDeleteAll.Name = "ButtonDeleteAll"
        Me.ButtonDeleteAll.Size = New System.Drawing.Size(100, 35)
        Me.ButtonDeleteAll.TabIndex = 7
        Me.ButtonDeleteAll.Text = "Delete All"
        Me.ButtonDeleteAll.UseVisualStyleBackColor = True
        '
        'ButtonDeleteItem
        '
        Me.ButtonDeleteItem.Location = New System.Drawing.Point(515, 74)
        Me.ButtonDeleteItem.Name = "ButtonDeleteItem"
        Me.ButtonDeleteItem.Size = New System.Drawing.Size(100, 35)
        Me.ButtonDeleteItem.TabIndex = 2
        Me.ButtonDeleteItem.Text = "Delete Item"
        Me.ButtonDeleteItem.UseVisualStyleBackColor = True
        '
        'ButtonOutstandingLoan
        '
        Me.ButtonOutstandingLoan.Location = New System.Drawing.Point(663, 115)
        Me.ButtonOutstandingLoan.Name = "ButtonOutstandingLoan"
        Me.ButtonOutstandingLoan.Size = New System.Drawing.Size(102, 40)
        Me.ButtonOutstandingLoan.TabIndex = 3
        Me.ButtonOutstandingLoan.Text = "Outstanding Loan"
        Me.ButtonOutstandingLoan.UseVisualStyleBackColor = True
        '
        'TextBoxTotalCredit
        '
        Me.TextBoxTotalCredit.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxTotalCredit.Location = New System.Drawing.Point(771, 33)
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
        Me.TextBoxTotalDebit.Location = New System.Drawing.Point(663, 33)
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
        Me.TextBoxNetProceeds.Location = New System.Drawing.Point(771, 74)
        Me.TextBoxNetProceeds.Name = "TextBoxNetProceeds"
        Me.TextBoxNetProceeds.ReadOnly = True
        Me.TextBoxNetProceeds.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxNetProceeds.TabIndex = 1
        Me.TextBoxNetProceeds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(663, 77)
        Me.Label24.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(72, 13)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Net Proceeds"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(621, 36)
        Me.Label34.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(36, 13)
        Me.Label34.TabIndex = 8
        Me.Label34.Text = "Totals"
        '
        'ButtonBank
        '
        Me.ButtonBank.Location = New System.Drawing.Point(177, 33)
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
        Me.TextBoxBank.Location = New System.Drawing.Point(283, 33)
        Me.TextBoxBank.Name = "TextBoxBank"
        Me.TextBoxBank.ReadOnly = True
        Me.TextBoxBank.Size = New System.Drawing.Size(203, 20)
        Me.TextBoxBank.TabIndex = 14
        '
        'ButtonCheckNumber
        '
        Me.ButtonCheckNumber.Location = New System.Drawing.Point(177, 74)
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
        Me.TextBoxCheckNumber.Location = New System.Drawing.Point(283, 74)
        Me.TextBoxCheckNumber.Name = "TextBoxCheckNumber"
        Me.TextBoxCheckNumber.ReadOnly = True
        Me.TextBoxCheckNumber.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxCheckNumber.TabIndex = 13
        '
        'TextBoxCVDocNum
        '
        Me.TextBoxCVDocNum.BackColor = System.Drawing.Color.White
        Me.TextBoxCVDocNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxCVDocNum.Location = New System.Drawing.Point(283, 115)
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
        Me.Label39.Location = New System.Drawing.Point(177, 6)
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
        Me.Label40.Location = New System.Drawing.Point(515, 6)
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
        Me.CheckBoxNocheck.Location = New System.Drawing.Point(71, 74)
        Me.CheckBoxNocheck.Name = "CheckBoxNocheck"
        Me.CheckBoxNocheck.Size = New System.Drawing.Size(71, 17)
        Me.CheckBoxNocheck.TabIndex = 21
        Me.CheckBoxNocheck.Text = "No Check"
        Me.CheckBoxNocheck.UseVisualStyleBackColor = True
        '
        'ButtonSelectDocNumber
        '
        Me.ButtonSelectDocNumber.BackColor = System.Drawing.Color.Gainsboro
        Me.ButtonSelectDocNumber.Location = New System.Drawing.Point(177, 115)
        Me.ButtonSelectDocNumber.Name = "ButtonSelectDocNumber"
        Me.ButtonSelectDocNumber.Size = New System.Drawing.Size(100, 40)
        Me.ButtonSelectDocNumber.TabIndex = 20
        Me.ButtonSelectDocNumber.Text = "Create Selected CV Number"
        Me.ButtonSelectDocNumber.UseVisualStyleBackColor = False
        '
        'ButtonCheckVoucher
        '
        Me.ButtonCheckVoucher.Location = New System.Drawing.Point(71, 115)
        Me.ButtonCheckVoucher.Name = "ButtonCheckVoucher"
        Me.ButtonCheckVoucher.Size = New System.Drawing.Size(100, 40)
        Me.ButtonCheckVoucher.TabIndex = 9
        Me.ButtonCheckVoucher.Text = "Create Next CV Number"
        Me.ButtonCheckVoucher.UseVisualStyleBackColor = True
        '
        'ButtonCreditAccount
        '
        Me.ButtonCreditAccount.Location = New System.Drawing.Point(663, 161)
        Me.ButtonCreditAccount.Name = "ButtonCreditAccount"
        Me.ButtonCreditAccount.Size = New System.Drawing.Size(100, 35)
        Me.ButtonCreditAccount.TabIndex = 22
        Me.ButtonCreditAccount.Text = "Credit Account"
        Me.ButtonCreditAccount.UseVisualStyleBackColor = True
        '
        'ButtonDeleteVoucher
        '
        Me.ButtonDeleteVoucher.Location = New System.Drawing.Point(389, 74)
        Me.ButtonDeleteVoucher.Name = "ButtonDeleteVoucher"
        Me.ButtonDeleteVoucher.Size = New System.Drawing.Size(100, 35)
        Me.ButtonDeleteVoucher.TabIndex = 17
        Me.ButtonDeleteVoucher.Text = "Delete Voucher"
        Me.ButtonDeleteVoucher.UseVisualStyleBackColor = True
        '
        'ButtonViewVoucher
        '
        Me.ButtonViewVoucher.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ButtonViewVoucher.Location = New System.Drawing.Point(389, 115)
        Me.ButtonViewVoucher.Name = "ButtonViewVoucher"
        Me.ButtonViewVoucher.Size = New System.Drawing.Size(100, 40)
        Me.ButtonViewVoucher.TabIndex = 16
        Me.ButtonViewVoucher.Text = "Post Voucher to Release Loan "
        Me.ButtonViewVoucher.UseVisualStyleBackColor = False
        '
        'TabPageOtherDetails
        '
        Me.TabPageOtherDetails.Controls.Add(Me.TableLayoutPanelOtherDetails)
        Me.TabPageOtherDetails.Location = New System.Drawing.Point(4, 32)
        Me.TabPageOtherDetails.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageOtherDetails.Name = "TabPageOtherDetails"
        Me.TabPageOtherDetails.Size = New System.Drawing.Size(920, 454)
        Me.TabPageOtherDetails.TabIndex = 3
        Me.TabPageOtherDetails.Text = "Other Details"
        Me.TabPageOtherDetails.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelOtherDetails
        '
        Me.TableLayoutPanelOtherDetails.AutoSize = True
        Me.TableLayoutPanelOtherDetails.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelOtherDetails.ColumnCount = 7
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 171.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 186.0!))
        Me.TableLayoutPanelOtherDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label26, 1, 8)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxNotes, 2, 8)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.CheckBoxLitigation, 2, 6)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label27, 1, 9)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label28, 1, 10)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label29, 1, 11)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.DateTimePickerDateCreated, 2, 9)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.DateTimePickerLastUpdate, 2, 10)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxCreatedBy, 2, 11)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxSalary, 2, 2)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxPaySlipdeduction, 2, 3)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label30, 1, 2)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label31, 1, 3)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label32, 1, 1)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Panel3, 1, 5)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label33, 3, 2)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxBankWide, 4, 2)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label8, 3, 3)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxPrincipalForward, 4, 3)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label11, 3, 4)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxInterestForward, 4, 4)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.TextBoxCurrentAmortization, 2, 4)
        Me.TableLayoutPanelOtherDetails.Controls.Add(Me.Label38, 1, 4)
        Me.TableLayoutPanelOtherDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelOtherDetails.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelOtherDetails.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelOtherDetails.Name = "TableLayoutPanelOtherDetails"
        Me.TableLayoutPanelOtherDetails.RowCount = 12
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherDetails.Size = New System.Drawing.Size(920, 454)
        Me.TableLayoutPanelOtherDetails.TabIndex = 0
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.ForeColor = System.Drawing.Color.DimGray
        Me.Label26.Location = New System.Drawing.Point(23, 150)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(144, 98)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "Notes"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxNotes
        '
        Me.TableLayoutPanelOtherDetails.SetColumnSpan(Me.TextBoxNotes, 4)
        Me.TextBoxNotes.Location = New System.Drawing.Point(170, 150)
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
        Me.CheckBoxLitigation.Location = New System.Drawing.Point(170, 133)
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
        Me.Label27.Location = New System.Drawing.Point(23, 248)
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
        Me.Label28.Location = New System.Drawing.Point(23, 272)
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
        Me.Label29.Location = New System.Drawing.Point(23, 292)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(144, 162)
        Me.Label29.TabIndex = 18
        Me.Label29.Text = "Created by"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DateTimePickerDateCreated
        '
        Me.DateTimePickerDateCreated.CustomFormat = "MMMM dd, yyyy"
        Me.DateTimePickerDateCreated.Enabled = False
        Me.DateTimePickerDateCreated.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerDateCreated.Location = New System.Drawing.Point(170, 250)
        Me.DateTimePickerDateCreated.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.DateTimePickerDateCreated.Name = "DateTimePickerDateCreated"
        Me.DateTimePickerDateCreated.Size = New System.Drawing.Size(171, 20)
        Me.DateTimePickerDateCreated.TabIndex = 19
        '
        'DateTimePickerLastUpdate
        '
        Me.DateTimePickerLastUpdate.CustomFormat = "MMMM dd, yyyy"
        Me.DateTimePickerLastUpdate.Enabled = False
        Me.DateTimePickerLastUpdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerLastUpdate.Location = New System.Drawing.Point(170, 272)
        Me.DateTimePickerLastUpdate.Margin = New System.Windows.Forms.Padding(0)
        Me.DateTimePickerLastUpdate.Name = "DateTimePickerLastUpdate"
        Me.DateTimePickerLastUpdate.Size = New System.Drawing.Size(171, 20)
        Me.DateTimePickerLastUpdate.TabIndex = 20
        '
        'TextBoxCreatedBy
        '
        Me.TextBoxCreatedBy.BackColor = System.Drawing.Color.White
        Me.TextBoxCreatedBy.Location = New System.Drawing.Point(170, 294)
        Me.TextBoxCreatedBy.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.TextBoxCreatedBy.Name = "TextBoxCreatedBy"
        Me.TextBoxCreatedBy.ReadOnly = True
        Me.TextBoxCreatedBy.Size = New System.Drawing.Size(171, 20)
        Me.TextBoxCreatedBy.TabIndex = 21
        '
        'TextBoxSalary
        '
        Me.TextBoxSalary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxSalary.Location = New System.Drawing.Point(170, 35)
        Me.TextBoxSalary.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxSalary.Name = "TextBoxSalary"
        Me.TextBoxSalary.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxSalary.TabIndex = 22
        Me.TextBoxSalary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxPaySlipdeduction
        '
        Me.TextBoxPaySlipdeduction.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxPaySlipdeduction.Location = New System.Drawing.Point(170, 61)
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
        Me.Label30.Location = New System.Drawing.Point(23, 33)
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
        Me.Label31.Location = New System.Drawing.Point(23, 59)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(144, 26)
        Me.Label31.TabIndex = 25
        Me.Label31.Text = "Pay Slip Deduction"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Location = New System.Drawing.Point(23, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(144, 13)
        Me.Label32.TabIndex = 26
        Me.Label32.Text = "Deduction Percentage:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightGray
        Me.TableLayoutPanelOtherDetails.SetColumnSpan(Me.Panel3, 5)
        Me.Panel3.Location = New System.Drawing.Point(20, 121)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0, 10, 0, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(724, 2)
        Me.Panel3.TabIndex = 27
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Location = New System.Drawing.Point(344, 33)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(114, 26)
        Me.Label33.TabIndex = 28
        Me.Label33.Text = "Bank Wide"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxBankWide
        '
        Me.TextBoxBankWide.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxBankWide.Location = New System.Drawing.Point(464, 36)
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
        Me.Label8.Location = New System.Drawing.Point(344, 65)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 20)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Principal Fwd Balance"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxPrincipalForward
        '
        Me.TextBoxPrincipalForward.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxPrincipalForward.Location = New System.Drawing.Point(464, 62)
        Me.TextBoxPrincipalForward.Name = "TextBoxPrincipalForward"
        Me.TextBoxPrincipalForward.Size = New System.Drawing.Size(91, 20)
        Me.TextBoxPrincipalForward.TabIndex = 31
        Me.TextBoxPrincipalForward.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Location = New System.Drawing.Point(344, 91)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(114, 20)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Interest Fwd Balance"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxInterestForward
        '
        Me.TextBoxInterestForward.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxInterestForward.Location = New System.Drawing.Point(464, 88)
        Me.TextBoxInterestForward.Name = "TextBoxInterestForward"
        Me.TextBoxInterestForward.Size = New System.Drawing.Size(91, 20)
        Me.TextBoxInterestForward.TabIndex = 33
        Me.TextBoxInterestForward.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxCurrentAmortization
        '
        Me.TextBoxCurrentAmortization.BackColor = System.Drawing.Color.White
        Me.TextBoxCurrentAmortization.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxCurrentAmortization.Location = New System.Drawing.Point(170, 87)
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
        Me.Label38.Location = New System.Drawing.Point(23, 85)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(144, 26)
        Me.Label38.TabIndex = 36
        Me.Label38.Text = "Current Amortization"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPagePDC
        '
        Me.TabPagePDC.Controls.Add(Me.TableLayoutPanel9)
        Me.TabPagePDC.Location = New System.Drawing.Point(4, 32)
        Me.TabPagePDC.Name = "TabPagePDC"
        Me.TabPagePDC.Size = New System.Drawing.Size(920, 454)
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
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(920, 454)
        Me.TableLayoutPanel9.TabIndex = 0
        '
        'DataGridViewPDC
        '
        Me.DataGridViewPDC.AllowUserToAddRows = False
        Me.DataGridViewPDC.AllowUserToDeleteRows = False
        Me.DataGridViewPDC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewPDC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewPDC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.pay_no, Me.bankname, Me.bank_account, Me.check_number, Me.check_amount, Me.principal, Me.interest, Me.service_fee, Me.idloan1, Me.idbank1, Me.idpdc, Me.check_date1})
        Me.DataGridViewPDC.Location = New System.Drawing.Point(23, 23)
        Me.DataGridViewPDC.Name = "DataGridViewPDC"
        Me.DataGridViewPDC.Size = New System.Drawing.Size(874, 202)
        Me.DataGridViewPDC.TabIndex = 0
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
        Me.TableLayoutPanel11.Controls.Add(Me.ButtonDeleteItemCheck, 2, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.CheckBoxDeleteMultiSelect, 3, 2)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(23, 338)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 4
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(518, 113)
        Me.TableLayoutPanel11.TabIndex = 1
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(3, 35)
        Me.Label41.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(94, 13)
        Me.Label41.TabIndex = 5
        Me.Label41.Text = "Set Bank Account"
        '
        'ButtonSelectBank
        '
        Me.ButtonSelectBank.Location = New System.Drawing.Point(3, 3)
        Me.ButtonSelectBank.Name = "ButtonSelectBank"
        Me.ButtonSelectBank.Size = New System.Drawing.Size(117, 23)
        Me.ButtonSelectBank.TabIndex = 1
        Me.ButtonSelectBank.Text = "Select Bank"
        Me.ButtonSelectBank.UseVisualStyleBackColor = True
        '
        'TextBoxBankName
        '
        Me.TextBoxBankName.BackColor = System.Drawing.Color.White
        Me.TextBoxBankName.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxBankName.Location = New System.Drawing.Point(126, 3)
        Me.TextBoxBankName.Name = "TextBoxBankName"
        Me.TextBoxBankName.ReadOnly = True
        Me.TextBoxBankName.Size = New System.Drawing.Size(202, 22)
        Me.TextBoxBankName.TabIndex = 3
        '
        'TextBoxBankAccount
        '
        Me.TextBoxBankAccount.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxBankAccount.Location = New System.Drawing.Point(126, 32)
        Me.TextBoxBankAccount.Name = "TextBoxBankAccount"
        Me.TextBoxBankAccount.Size = New System.Drawing.Size(202, 22)
        Me.TextBoxBankAccount.TabIndex = 4
        '
        'ButtonCreatePDC
        '
        Me.ButtonCreatePDC.Location = New System.Drawing.Point(334, 3)
        Me.ButtonCreatePDC.Name = "ButtonCreatePDC"
        Me.ButtonCreatePDC.Size = New System.Drawing.Size(96, 23)
        Me.ButtonCreatePDC.TabIndex = 0
        Me.ButtonCreatePDC.Text = "Create PDC"
        Me.ButtonCreatePDC.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(3, 64)
        Me.Label42.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(117, 13)
        Me.Label42.TabIndex = 6
        Me.Label42.Text = "Starting Check Number"
        '
        'TextBoxCheckNumberPDC
        '
        Me.TextBoxCheckNumberPDC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCheckNumberPDC.Location = New System.Drawing.Point(126, 61)
        Me.TextBoxCheckNumberPDC.Name = "TextBoxCheckNumberPDC"
        Me.TextBoxCheckNumberPDC.Size = New System.Drawing.Size(202, 22)
        Me.TextBoxCheckNumberPDC.TabIndex = 7
        '
        'ButtonAddCheck
        '
        Me.ButtonAddCheck.Location = New System.Drawing.Point(334, 32)
        Me.ButtonAddCheck.Name = "ButtonAddCheck"
        Me.ButtonAddCheck.Size = New System.Drawing.Size(96, 23)
        Me.ButtonAddCheck.TabIndex = 8
        Me.ButtonAddCheck.Text = "Add Check"
        Me.ButtonAddCheck.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(3, 93)
        Me.Label45.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(95, 13)
        Me.Label45.TabIndex = 9
        Me.Label45.Text = "Number of Checks"
        '
        'TextBoxNumberCheckToIssue
        '
        Me.TextBoxNumberCheckToIssue.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNumberCheckToIssue.Location = New System.Drawing.Point(126, 90)
        Me.TextBoxNumberCheckToIssue.Name = "TextBoxNumberCheckToIssue"
        Me.TextBoxNumberCheckToIssue.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxNumberCheckToIssue.TabIndex = 10
        Me.TextBoxNumberCheckToIssue.Text = "1"
        '
        'ButtonDeleteItemCheck
        '
        Me.ButtonDeleteItemCheck.Location = New System.Drawing.Point(334, 61)
        Me.ButtonDeleteItemCheck.Name = "ButtonDeleteItemCheck"
        Me.ButtonDeleteItemCheck.Size = New System.Drawing.Size(96, 23)
        Me.ButtonDeleteItemCheck.TabIndex = 12
        Me.ButtonDeleteItemCheck.Text = "Delete Item"
        Me.ButtonDeleteItemCheck.UseVisualStyleBackColor = True
        '
        'CheckBoxDeleteMultiSelect
        '
        Me.CheckBoxDeleteMultiSelect.AutoSize = True
        Me.CheckBoxDeleteMultiSelect.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBoxDeleteMultiSelect.Location = New System.Drawing.Point(436, 61)
        Me.CheckBoxDeleteMultiSelect.Name = "CheckBoxDeleteMultiSelect"
        Me.CheckBoxDeleteMultiSelect.Size = New System.Drawing.Size(79, 17)
        Me.CheckBoxDeleteMultiSelect.TabIndex = 13
        Me.CheckBoxDeleteMultiSelect.Text = "Multi-Select"
        Me.CheckBoxDeleteMultiSelect.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.AutoSize = True
        Me.TableLayoutPanel12.ColumnCount = 2
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.Label43, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label44, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.TextBoxNumberOfChecks, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.TextBoxTotalPDC, 1, 1)
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(23, 281)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(212, 51)
        Me.TableLayoutPanel12.TabIndex = 2
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(3, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(95, 13)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Number of Checks"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(3, 25)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(70, 13)
        Me.Label44.TabIndex = 1
        Me.Label44.Text = "Total Checks"
        '
        'TextBoxNumberOfChecks
        '
        Me.TextBoxNumberOfChecks.BackColor = System.Drawing.Color.White
        Me.TextBoxNumberOfChecks.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNumberOfChecks.Location = New System.Drawing.Point(109, 3)
        Me.TextBoxNumberOfChecks.Name = "TextBoxNumberOfChecks"
        Me.TextBoxNumberOfChecks.ReadOnly = True
        Me.TextBoxNumberOfChecks.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxNumberOfChecks.TabIndex = 2
        Me.TextBoxNumberOfChecks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalPDC
        '
        Me.TextBoxTotalPDC.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalPDC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalPDC.Location = New System.Drawing.Point(109, 28)
        Me.TextBoxTotalPDC.Name = "TextBoxTotalPDC"
        Me.TextBoxTotalPDC.ReadOnly = True
        Me.TextBoxTotalPDC.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxTotalPDC.TabIndex = 3
        Me.TextBoxTotalPDC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPageCoMaker
        '
        Me.TabPageCoMaker.Controls.Add(Me.TableLayoutPanelCoMaker)
        Me.TabPageCoMaker.Location = New System.Drawing.Point(4, 32)
        Me.TabPageCoMaker.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageCoMaker.Name = "TabPageCoMaker"
        Me.TabPageCoMaker.Size = New System.Drawing.Size(920, 454)
        Me.TabPageCoMaker.TabIndex = 2
        Me.TabPageCoMaker.Text = "Co-Maker"
        Me.TabPageCoMaker.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelCoMaker
        '
        Me.TableLayoutPanelCoMaker.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelCoMaker.ColumnCount = 3
        Me.TableLayoutPanelCoMaker.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelCoMaker.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCoMaker.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelCoMaker.Controls.Add(Me.DataGridViewCoMaker, 1, 1)
        Me.TableLayoutPanelCoMaker.Controls.Add(Me.BindingNavigatorComaker, 1, 2)
        Me.TableLayoutPanelCoMaker.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCoMaker.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelCoMaker.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelCoMaker.Name = "TableLayoutPanelCoMaker"
        Me.TableLayoutPanelCoMaker.RowCount = 4
        Me.TableLayoutPanelCoMaker.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelCoMaker.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCoMaker.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelCoMaker.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCoMaker.Size = New System.Drawing.Size(920, 454)
        Me.TableLayoutPanelCoMaker.TabIndex = 0
        '
        'DataGridViewCoMaker
        '
        Me.DataGridViewCoMaker.AllowUserToAddRows = False
        Me.DataGridViewCoMaker.AllowUserToDeleteRows = False
        Me.DataGridViewCoMaker.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewCoMaker.Location = New System.Drawing.Point(23, 23)
        Me.DataGridViewCoMaker.Name = "DataGridViewCoMaker"
        Me.DataGridViewCoMaker.Size = New System.Drawing.Size(718, 232)
    End Sub

End Class
