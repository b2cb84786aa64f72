Partial Class frmClientVerification3
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        ' 
        ' DataGridViewLoanHistoryDetail
        ' 
        Me.DataGridViewLoanHistoryDetail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn(){Me.item_no_h, Me.doc_date_h, Me.doc_type_h, Me.doc_num_hd, Me.debit_h, Me.credit_h, Me.balance_h, Me.principal_hd, Me.interest_hd, Me.service_h, Me.fines_h, Me.payment_h, Me.check_in_h, Me.idtran_h, Me.idtrandet_h, Me.idgl4_hd})
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewLoanHistoryDetail.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewLoanHistoryDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoanHistoryDetail.Location = New System.Drawing.Point(3, 154)
        Me.DataGridViewLoanHistoryDetail.Name = "DataGridViewLoanHistoryDetail"
        Me.DataGridViewLoanHistoryDetail.ReadOnly = True
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoanHistoryDetail.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewLoanHistoryDetail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewLoanHistoryDetail.Size = New System.Drawing.Size(859, 192)
        Me.DataGridViewLoanHistoryDetail.TabIndex = 1
        ' 
        ' item_no_h
        ' 
        Me.item_no_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.item_no_h.DataPropertyName = "item_no"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N0"
        Me.item_no_h.DefaultCellStyle = DataGridViewCellStyle10
        Me.item_no_h.HeaderText = "No."
        Me.item_no_h.Name = "item_no_h"
        Me.item_no_h.ReadOnly = True
        Me.item_no_h.Width = 30
        ' 
        ' doc_date_h
        ' 
        Me.doc_date_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_date_h.DataPropertyName = "doc_date"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "d"
        Me.doc_date_h.DefaultCellStyle = DataGridViewCellStyle11
        Me.doc_date_h.HeaderText = "Date"
        Me.doc_date_h.Name = "doc_date_h"
        Me.doc_date_h.ReadOnly = True
        Me.doc_date_h.Width = 70
        ' 
        ' doc_type_h
        ' 
        Me.doc_type_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_type_h.DataPropertyName = "doc_type"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.doc_type_h.DefaultCellStyle = DataGridViewCellStyle12
        Me.doc_type_h.HeaderText = "Ref"
        Me.doc_type_h.Name = "doc_type_h"
        Me.doc_type_h.ReadOnly = True
        Me.doc_type_h.Width = 30
        ' 
        ' doc_num_hd
        ' 
        Me.doc_num_hd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.doc_num_hd.DataPropertyName = "doc_num"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.doc_num_hd.DefaultCellStyle = DataGridViewCellStyle13
        Me.doc_num_hd.HeaderText = "Number"
        Me.doc_num_hd.Name = "doc_num_hd"
        Me.doc_num_hd.ReadOnly = True
        Me.doc_num_hd.Width = 80
        ' 
        ' debit_h
        ' 
        Me.debit_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.debit_h.DataPropertyName = "debit"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "N2"
        Me.debit_h.DefaultCellStyle = DataGridViewCellStyle23
        Me.debit_h.HeaderText = "Debit"
        Me.debit_h.Name = "debit_h"
        Me.debit_h.ReadOnly = True
        Me.debit_h.Width = 80
        ' 
        ' credit_h
        ' 
        Me.credit_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.credit_h.DataPropertyName = "credit"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        Me.credit_h.DefaultCellStyle = DataGridViewCellStyle14
        Me.credit_h.HeaderText = "Credit"
        Me.credit_h.Name = "credit_h"
        Me.credit_h.ReadOnly = True
        Me.credit_h.Width = 80
        ' 
        ' balance_h
        ' 
        Me.balance_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.balance_h.DataPropertyName = "balance"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        Me.balance_h.DefaultCellStyle = DataGridViewCellStyle15
        Me.balance_h.HeaderText = "Principal"
        Me.balance_h.Name = "balance_h"
        Me.balance_h.ReadOnly = True
        Me.balance_h.Width = 90
        ' 
        ' principal_hd
        ' 
        Me.principal_hd.DataPropertyName = "principal"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        Me.principal_hd.DefaultCellStyle = DataGridViewCellStyle16
        Me.principal_hd.HeaderText = "Principal"
        Me.principal_hd.Name = "principal_hd"
        Me.principal_hd.ReadOnly = True
        Me.principal_hd.Visible = False
        ' 
        ' interest_hd
        ' 
        Me.interest_hd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.interest_hd.DataPropertyName = "interest"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N2"
        Me.interest_hd.DefaultCellStyle = DataGridViewCellStyle17
        Me.interest_hd.HeaderText = "Interest"
        Me.interest_hd.Name = "interest_hd"
        Me.interest_hd.ReadOnly = True
        Me.interest_hd.Width = 70
        ' 
        ' service_h
        ' 
        Me.service_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.service_h.DataPropertyName = "service"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N2"
        Me.service_h.DefaultCellStyle = DataGridViewCellStyle18
        Me.service_h.HeaderText = "Service"
        Me.service_h.Name = "service_h"
        Me.service_h.ReadOnly = True
        Me.service_h.Width = 70
        ' 
        ' fines_h
        ' 
        Me.fines_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.fines_h.DataPropertyName = "fines"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N2"
        Me.fines_h.DefaultCellStyle = DataGridViewCellStyle19
        Me.fines_h.HeaderText = "Fines"
        Me.fines_h.Name = "fines_h"
        Me.fines_h.ReadOnly = True
        Me.fines_h.Width = 70
        ' 
        ' payment_h
        ' 
        Me.payment_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.payment_h.DataPropertyName = "payment"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "N2"
        Me.payment_h.DefaultCellStyle = DataGridViewCellStyle24
        Me.payment_h.HeaderText = "Payment"
        Me.payment_h.Name = "payment_h"
        Me.payment_h.ReadOnly = True
        Me.payment_h.Width = 80
        ' 
        ' check_in_h
        ' 
        Me.check_in_h.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.check_in_h.DataPropertyName = "check_in"
        Me.check_in_h.HeaderText = "Chk"
        Me.check_in_h.Name = "check_in_h"
        Me.check_in_h.ReadOnly = True
        Me.check_in_h.Width = 30
        ' 
        ' idtran_h
        ' 
        Me.idtran_h.DataPropertyName = "idtran"
        Me.idtran_h.HeaderText = "idtran"
        Me.idtran_h.Name = "idtran_h"
        Me.idtran_h.ReadOnly = True
        Me.idtran_h.Visible = False
        ' 
        ' idtrandet_h
        ' 
        Me.idtrandet_h.DataPropertyName = "idtrandet"
        Me.idtrandet_h.HeaderText = "idtrandet"
        Me.idtrandet_h.Name = "idtrandet_h"
        Me.idtrandet_h.ReadOnly = True
        Me.idtrandet_h.Visible = False
        ' 
        ' idgl4_hd
        ' 
        Me.idgl4_hd.DataPropertyName = "idgl4"
        Me.idgl4_hd.HeaderText = "idgl4"
        Me.idgl4_hd.Name = "idgl4_hd"
        Me.idgl4_hd.ReadOnly = True
        Me.idgl4_hd.Visible = False
        ' 
        ' TableLayoutPanel6
        ' 
        Me.TableLayoutPanel6.AutoSize = True
        Me.TableLayoutPanel6.ColumnCount = 9
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonPrintLoanHistory, 7, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.TextBoxLineNumberLoanHistory, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label16, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonPrintLedgerLoan2, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonPassbookLoanCustom2, 5, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 375)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(865, 29)
        Me.TableLayoutPanel6.TabIndex = 2
        ' 
        ' ButtonPrintLoanHistory
        ' 
        Me.ButtonPrintLoanHistory.Location = New System.Drawing.Point(737, 3)
        Me.ButtonPrintLoanHistory.Name = "ButtonPrintLoanHistory"
        Me.ButtonPrintLoanHistory.Size = New System.Drawing.Size(105, 23)
        Me.ButtonPrintLoanHistory.TabIndex = 5
        Me.ButtonPrintLoanHistory.Text = "Print Passbook-F8"
        Me.ButtonPrintLoanHistory.UseVisualStyleBackColor = True
        Me.ButtonPrintLoanHistory.Visible = False
        ' 
        ' TextBoxLineNumberLoanHistory
        ' 
        Me.TextBoxLineNumberLoanHistory.Location = New System.Drawing.Point(375, 3)
        Me.TextBoxLineNumberLoanHistory.MaxLength = 2
        Me.TextBoxLineNumberLoanHistory.Name = "TextBoxLineNumberLoanHistory"
        Me.TextBoxLineNumberLoanHistory.Size = New System.Drawing.Size(44, 20)
        Me.TextBoxLineNumberLoanHistory.TabIndex = 3
        Me.TextBoxLineNumberLoanHistory.Text = "1"
        Me.TextBoxLineNumberLoanHistory.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' Label16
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
        ' ButtonPrintLedgerLoan2
        ' 
        Me.ButtonPrintLedgerLoan2.Location = New System.Drawing.Point(500, 3)
        Me.ButtonPrintLedgerLoan2.Name = "ButtonPrintLedgerLoan2"
        Me.ButtonPrintLedgerLoan2.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrintLedgerLoan2.TabIndex = 6
        Me.ButtonPrintLedgerLoan2.Text = "Ledger"
        Me.ButtonPrintLedgerLoan2.UseVisualStyleBackColor = True
        ' 
        ' ButtonPassbookLoanCustom2
        ' 
        Me.ButtonPassbookLoanCustom2.Location = New System.Drawing.Point(601, 3)
        Me.ButtonPassbookLoanCustom2.Name = "ButtonPassbookLoanCustom2"
        Me.ButtonPassbookLoanCustom2.Size = New System.Drawing.Size(110, 23)
        Me.ButtonPassbookLoanCustom2.TabIndex = 8
        Me.ButtonPassbookLoanCustom2.Text = "Print Passbook"
        Me.ButtonPassbookLoanCustom2.UseVisualStyleBackColor = True
        ' 
        ' TableLayoutPanel4
        ' 
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.ColumnCount = 6
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 350.0F))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0F))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxServiceBalance2, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxInterestBalance2, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxPrincipalBalance2, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label18, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 352)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(859, 20)
        Me.TableLayoutPanel4.TabIndex = 3
        ' 
        ' TextBoxServiceBalance2
        ' 
        Me.TextBoxServiceBalance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0F)
        Me.TextBoxServiceBalance2.Location = New System.Drawing.Point(562, 0)
        Me.TextBoxServiceBalance2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxServiceBalance2.Name = "TextBoxServiceBalance2"
        Me.TextBoxServiceBalance2.Size = New System.Drawing.Size(75, 20)
        Me.TextBoxServiceBalance2.TabIndex = 0
        Me.TextBoxServiceBalance2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' TextBoxInterestBalance2
        ' 
        Me.TextBoxInterestBalance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0F)
        Me.TextBoxInterestBalance2.Location = New System.Drawing.Point(482, 0)
        Me.TextBoxInterestBalance2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxInterestBalance2.Name = "TextBoxInterestBalance2"
        Me.TextBoxInterestBalance2.Size = New System.Drawing.Size(80, 20)
        Me.TextBoxInterestBalance2.TabIndex = 1
        Me.TextBoxInterestBalance2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' TextBoxPrincipalBalance2
        ' 
        Me.TextBoxPrincipalBalance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0F)
        Me.TextBoxPrincipalBalance2.Location = New System.Drawing.Point(400, 0)
        Me.TextBoxPrincipalBalance2.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxPrincipalBalance2.Name = "TextBoxPrincipalBalance2"
        Me.TextBoxPrincipalBalance2.Size = New System.Drawing.Size(82, 20)
        Me.TextBoxPrincipalBalance2.TabIndex = 2
        Me.TextBoxPrincipalBalance2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' Label18
        ' 
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(353, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(36, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Totals"
        ' 
        ' TabPageDebitAccounts
        ' 
        Me.TabPageDebitAccounts.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageDebitAccounts.Controls.Add(Me.TableLayoutPanelDebitAccounts)
        Me.TabPageDebitAccounts.Location = New System.Drawing.Point(4, 34)
        Me.TabPageDebitAccounts.Name = "TabPageDebitAccounts"
        Me.TabPageDebitAccounts.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDebitAccounts.Size = New System.Drawing.Size(871, 410)
        Me.TabPageDebitAccounts.TabIndex = 9
        Me.TabPageDebitAccounts.Text = "Debit Accounts"
        Me.TabPageDebitAccounts.UseVisualStyleBackColor = True
        ' 
        ' TableLayoutPanelDebitAccounts
        ' 
        Me.TableLayoutPanelDebitAccounts.ColumnCount = 1
        Me.TableLayoutPanelDebitAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanelDebitAccounts.Controls.Add(Me.DataGridViewDebitAccounts, 0, 0)
        Me.TableLayoutPanelDebitAccounts.Controls.Add(Me.DataGridViewDebitAccountsDetails, 0, 1)
        Me.TableLayoutPanelDebitAccounts.Controls.Add(Me.TableLayoutPanel10, 0, 2)
        Me.TableLayoutPanelDebitAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelDebitAccounts.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelDebitAccounts.Name = "TableLayoutPanelDebitAccounts"
        Me.TableLayoutPanelDebitAccounts.RowCount = 3
        Me.TableLayoutPanelDebitAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelDebitAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanelDebitAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelDebitAccounts.Size = New System.Drawing.Size(865, 404)
        Me.TableLayoutPanelDebitAccounts.TabIndex = 0
        ' 
        ' DataGridViewDebitAccounts
        ' 
        Me.DataGridViewDebitAccounts.AllowUserToAddRows = False
        Me.DataGridViewDebitAccounts.AllowUserToDeleteRows = False
        Me.DataGridViewDebitAccounts.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDebitAccounts.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewDebitAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDebitAccounts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn(){Me.reference, Me.account, Me.gl4_code, Me.closed1, Me.idaccount_register, Me.idgl4})
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewDebitAccounts.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewDebitAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDebitAccounts.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewDebitAccounts.Name = "DataGridViewDebitAccounts"
        Me.DataGridViewDebitAccounts.ReadOnly = True
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDebitAccounts.RowHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewDebitAccounts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewDebitAccounts.Size = New System.Drawing.Size(859, 150)
        Me.DataGridViewDebitAccounts.TabIndex = 0
        ' 
        ' reference
        ' 
        Me.reference.DataPropertyName = "doc_num"
        Me.reference.HeaderText = "Reference"
        Me.reference.Name = "reference"
        Me.reference.ReadOnly = True
        ' 
        ' account
        ' 
        Me.account.DataPropertyName = "short_name"
        Me.account.HeaderText = "Account"
        Me.account.Name = "account"
        Me.account.ReadOnly = True
        Me.account.Width = 150
        ' 
        ' gl4_code
        ' 
        Me.gl4_code.DataPropertyName = "gl4_code"
        Me.gl4_code.HeaderText = "Code"
        Me.gl4_code.Name = "gl4_code"
        Me.gl4_code.ReadOnly = True
        Me.gl4_code.Width = 70
        ' 
        ' closed1
        ' 
        Me.closed1.DataPropertyName = "closed"
        Me.closed1.HeaderText = "Closed"
        Me.closed1.Name = "closed1"
        Me.closed1.ReadOnly = True
        Me.closed1.Width = 50
        ' 
        ' idaccount_register
        ' 
        Me.idaccount_register.DataPropertyName = "idaccount_register"
        Me.idaccount_register.HeaderText = "idaccount_register"
        Me.idaccount_register.Name = "idaccount_register"
        Me.idaccount_register.ReadOnly = True
        Me.idaccount_register.Visible = False
        ' 
        ' idgl4
        ' 
        Me.idgl4.DataPropertyName = "idgl4"
        Me.idgl4.HeaderText = "idgl4"
        Me.idgl4.Name = "idgl4"
        Me.idgl4.ReadOnly = True
        Me.idgl4.Visible = False
        ' 
        ' DataGridViewDebitAccountsDetails
        ' 
        Me.DataGridViewDebitAccountsDetails.AllowUserToAddRows = False
        Me.DataGridViewDebitAccountsDetails.AllowUserToDeleteRows = False
        Me.DataGridViewDebitAccountsDetails.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDebitAccountsDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewDebitAccountsDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDebitAccountsDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn(){Me.date_debit, Me.doc_type, Me.doc_num, Me.debit, Me.credit, Me.balance, Me.check_in, Me.idtrandet})
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewDebitAccountsDetails.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewDebitAccountsDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewDebitAccountsDetails.Location = New System.Drawing.Point(3, 159)
        Me.DataGridViewDebitAccountsDetails.Name = "DataGridViewDebitAccountsDetails"
        Me.DataGridViewDebitAccountsDetails.ReadOnly = True
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDebitAccountsDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridViewDebitAccountsDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewDebitAccountsDetails.Size = New System.Drawing.Size(859, 207)
        Me.DataGridViewDebitAccountsDetails.TabIndex = 1
        ' 
        ' date_debit
        ' 
        Me.date_debit.DataPropertyName = "doc_date"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.date_debit.DefaultCellStyle = DataGridViewCellStyle31
        Me.date_debit.HeaderText = "Date"
        Me.date_debit.Name = "date_debit"
        Me.date_debit.ReadOnly = True
        Me.date_debit.Width = 80
        ' 
        ' doc_type
        ' 
        Me.doc_type.DataPropertyName = "doc_type"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.doc_type.DefaultCellStyle = DataGridViewCellStyle32
        Me.doc_type.HeaderText = "Ref"
        Me.doc_type.Name = "doc_type"
        Me.doc_type.ReadOnly = True
        Me.doc_type.Width = 40
        ' 
        ' doc_num
        ' 
        Me.doc_num.DataPropertyName = "doc_num"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.doc_num.DefaultCellStyle = DataGridViewCellStyle33
        Me.doc_num.HeaderText = "Number"
        Me.doc_num.Name = "doc_num"
        Me.doc_num.ReadOnly = True
        Me.doc_num.Width = 80
        ' 
        ' debit
        ' 
        Me.debit.DataPropertyName = "debit"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Format = "n2"
        Me.debit.DefaultCellStyle = DataGridViewCellStyle34
        Me.debit.HeaderText = "Debit"
        Me.debit.Name = "debit"
        Me.debit.ReadOnly = True
        ' 
        ' credit
        ' 
        Me.credit.DataPropertyName = "credit"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.Format = "n2"
        Me.credit.DefaultCellStyle = DataGridViewCellStyle35
        Me.credit.HeaderText = "Credit"
        Me.credit.Name = "credit"
        Me.credit.ReadOnly = True
        ' 
        ' balance
        ' 
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.Format = "n2"
        Me.balance.DefaultCellStyle = DataGridViewCellStyle36
        Me.balance.HeaderText = "Balance"
        Me.balance.Name = "balance"
        Me.balance.ReadOnly = True
        ' 
        ' check_in
        ' 
        Me.check_in.DataPropertyName = "check_in"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.check_in.DefaultCellStyle = DataGridViewCellStyle37
        Me.check_in.HeaderText = "Chk"
        Me.check_in.Name = "check_in"
        Me.check_in.ReadOnly = True
        Me.check_in.Width = 40
        ' 
        ' idtrandet
        ' 
        Me.idtrandet.DataPropertyName = "idtrandet"
        Me.idtrandet.HeaderText = "idtrandet"
        Me.idtrandet.Name = "idtrandet"
        Me.idtrandet.ReadOnly = True
        Me.idtrandet.Visible = False
        ' 
        ' TableLayoutPanel10
        ' 
        Me.TableLayoutPanel10.AutoSize = True
        Me.TableLayoutPanel10.ColumnCount = 4
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel10.Controls.Add(Me.Button1, 2, 0)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 372)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(859, 29)
        Me.TableLayoutPanel10.TabIndex = 2
        ' 
        ' Button1
        ' 
        Me.Button1.Location = New System.Drawing.Point(756, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        ' 
        ' TabPageAccounts
        ' 
        Me.TabPageAccounts.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageAccounts.Controls.Add(Me.TableLayoutPanelAccounts)
        Me.TabPageAccounts.Location = New System.Drawing.Point(4, 34)
        Me.TabPageAccounts.Name = "TabPageAccounts"
        Me.TabPageAccounts.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAccounts.Size = New System.Drawing.Size(871, 410)
        Me.TabPageAccounts.TabIndex = 1
        Me.TabPageAccounts.Text = "Credit Accounts"
        Me.TabPageAccounts.UseVisualStyleBackColor = True
        ' 
        ' TableLayoutPanelAccounts
        ' 
        Me.TableLayoutPanelAccounts.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelAccounts.ColumnCount = 1
        Me.TableLayoutPanelAccounts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanelAccounts.Controls.Add(Me.DataGridViewAccounts, 0, 0)
        Me.TableLayoutPanelAccounts.Controls.Add(Me.DataGridViewAccountsDetails, 0, 1)
        Me.TableLayoutPanelAccounts.Controls.Add(Me.TableLayoutPanel9, 0, 2)
        Me.TableLayoutPanelAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelAccounts.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelAccounts.Name = "TableLayoutPanelAccounts"
        Me.TableLayoutPanelAccounts.RowCount = 3
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanelAccounts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanelAccounts.Size = New System.Drawing.Size(865, 404)
        Me.TableLayoutPanelAccounts.TabIndex = 0
        ' 
        ' DataGridViewAccounts
        ' 
        Me.DataGridViewAccounts.AllowUserToAddRows = False
        Me.DataGridViewAccounts.AllowUserToDeleteRows = False
        Me.DataGridViewAccounts.AllowUserToResizeColumns = False
        Me.DataGridViewAccounts.AllowUserToResizeRows = False
        Me.DataGridViewAccounts.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccounts.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.DataGridViewAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewAccounts.DefaultCellStyle = DataGridViewCellStyle39
        Me.DataGridViewAccounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAccounts.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewAccounts.Name = "DataGridViewAccounts"
        Me.DataGridViewAccounts.ReadOnly = True
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccounts.RowHeadersDefaultCellStyle = DataGridViewCellStyle40
        Me.DataGridViewAccounts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewAccounts.Size = New System.Drawing.Size(859, 94)
        Me.DataGridViewAccounts.TabIndex = 0
        ' 
        ' DataGridViewAccountsDetails
        ' 
        Me.DataGridViewAccountsDetails.AllowUserToAddRows = False
        Me.DataGridViewAccountsDetails.AllowUserToDeleteRows = False
        Me.DataGridViewAccountsDetails.AllowUserToResizeColumns = False
        Me.DataGridViewAccountsDetails.AllowUserToResizeRows = False
        Me.DataGridViewAccountsDetails.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccountsDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.DataGridViewAccountsDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewAccountsDetails.DefaultCellStyle = DataGridViewCellStyle42
        Me.DataGridViewAccountsDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAccountsDetails.Location = New System.Drawing.Point(3, 103)
        Me.DataGridViewAccountsDetails.Name = "DataGridViewAccountsDetails"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccountsDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle43
        Me.DataGridViewAccountsDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewAccountsDetails.Size = New System.Drawing.Size(859, 269)
        Me.DataGridViewAccountsDetails.TabIndex = 1
        ' 
        ' TableLayoutPanel9
        ' 
        Me.TableLayoutPanel9.AutoSize = True
        Me.TableLayoutPanel9.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel9.ColumnCount = 11
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonPrint, 7, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TextBoxLineNumber, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonPrintCustom, 5, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonPrintLedger, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonCreditStatement, 9, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 375)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(865, 29)
        Me.TableLayoutPanel9.TabIndex = 2
        ' 
        ' ButtonPrint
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
        ' TextBoxLineNumber
        ' 
        Me.TextBoxLineNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLineNumber.Location = New System.Drawing.Point(176, 3)
        Me.TextBoxLineNumber.MaxLength = 2
        Me.TextBoxLineNumber.Name = "TextBoxLineNumber"
        Me.TextBoxLineNumber.Size = New System.Drawing.Size(44, 20)
        Me.TextBoxLineNumber.TabIndex = 3
        Me.TextBoxLineNumber.Text = "1"
        Me.TextBoxLineNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' Label4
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
        ' ButtonPrintCustom
        ' 
        Me.ButtonPrintCustom.Location = New System.Drawing.Point(446, 3)
        Me.ButtonPrintCustom.Name = "ButtonPrintCustom"
        Me.ButtonPrintCustom.Size = New System.Drawing.Size(110, 23)
        Me.ButtonPrintCustom.TabIndex = 4
        Me.ButtonPrintCustom.Text = "Passbook-F8"
        Me.ButtonPrintCustom.UseVisualStyleBackColor = True
        ' 
        ' ButtonPrintLedger
        ' 
        Me.ButtonPrintLedger.Location = New System.Drawing.Point(345, 3)
        Me.ButtonPrintLedger.Name = "ButtonPrintLedger"
        Me.ButtonPrintLedger.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrintLedger.TabIndex = 6
        Me.ButtonPrintLedger.Text = "Ledger"
        Me.ButtonPrintLedger.UseVisualStyleBackColor = True
        ' 
        ' ButtonCreditStatement
        ' 
        Me.ButtonCreditStatement.Location = New System.Drawing.Point(713, 3)
        Me.ButtonCreditStatement.Name = "ButtonCreditStatement"
        Me.ButtonCreditStatement.Size = New System.Drawing.Size(129, 23)
        Me.ButtonCreditStatement.TabIndex = 7
        Me.ButtonCreditStatement.Text = "Print Credit Statement"
        Me.ButtonCreditStatement.UseVisualStyleBackColor = True
        ' 
        ' TabPageBeneficiary
        ' 
        Me.TabPageBeneficiary.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageBeneficiary.Controls.Add(Me.TableLayoutPanelBeneficiary)
        Me.TabPageBeneficiary.Location = New System.Drawing.Point(4, 34)
        Me.TabPageBeneficiary.Name = "TabPageBeneficiary"
        Me.TabPageBeneficiary.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBeneficiary.Size = New System.Drawing.Size(871, 410)
        Me.TabPageBeneficiary.TabIndex = 4
        Me.TabPageBeneficiary.Text = "Beneficiary"
        Me.TabPageBeneficiary.UseVisualStyleBackColor = True
        ' 
        ' TableLayoutPanelBeneficiary
        ' 
        Me.TableLayoutPanelBeneficiary.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelBeneficiary.ColumnCount = 3
        Me.TableLayoutPanelBeneficiary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanelBeneficiary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanelBeneficiary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0F))
        Me.TableLayoutPanelBeneficiary.Controls.Add(Me.BindingNavigatorBeneficiary, 1, 2)
        Me.TableLayoutPanelBeneficiary.Controls.Add(Me.DataGridViewBeneficiary, 1, 1)
        Me.TableLayoutPanelBeneficiary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelBeneficiary.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelBeneficiary.Name = "TableLayoutPanelBeneficiary"
        Me.TableLayoutPanelBeneficiary.RowCount = 4
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0F))
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0F))
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0F))
        Me.TableLayoutPanelBeneficiary.Size = New System.Drawing.Size(865, 404)
        Me.TableLayoutPanelBeneficiary.TabIndex = 0
        ' 
        ' BindingNavigatorBeneficiary
        ' 
        Me.BindingNavigatorBeneficiary.AddNewItem = Nothing
        Me.BindingNavigatorBeneficiary.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorBeneficiary.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigatorBeneficiary.DeleteItem = Nothing
        Me.BindingNavigatorBeneficiary.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigatorBeneficiary.Items.AddRange(New System.Windows.Forms.ToolStripItem(){Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator2})
        Me.BindingNavigatorBeneficiary.Location = New System.Drawing.Point(20, 371)
        Me.BindingNavigatorBeneficiary.MoveFirstItem = Nothing
        Me.BindingNavigatorBeneficiary.MoveLastItem = Nothing
        Me.BindingNavigatorBeneficiary.MoveNextItem = Nothing
        Me.BindingNavigatorBeneficiary.MovePreviousItem = Nothing
        Me.BindingNavigatorBeneficiary.Name = "BindingNavigatorBeneficiary"
        Me.BindingNavigatorBeneficiary.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigatorBeneficiary.Size = New System.Drawing.Size(837, 25)
        Me.BindingNavigatorBeneficiary.TabIndex = 1
        Me.BindingNavigatorBeneficiary.Text = "BindingNavigator1"
        ' 
        ' BindingNavigatorCountItem
        ' 
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        ' 
        ' BindingNavigatorSeparator
        ' 
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        ' 
        ' BindingNavigatorPositionItem
        ' 
        Me.BindingNavigatorPositionItem.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Current position"
        ' 
        ' BindingNavigatorSeparator2
        ' 
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        ' 
        ' DataGridViewBeneficiary
        ' 
        Me.DataGridViewBeneficiary.AllowUserToAddRows = False
        Me.DataGridViewBeneficiary.AllowUserToDeleteRows = False
        Me.DataGridViewBeneficiary.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle44.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle44.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewBeneficiary.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle44
        Me.DataGridViewBeneficiary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBeneficiary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn(){Me.name_loan, Me.relation, Me.date_entered, Me.user_name, Me.idusers, Me.idbeneficiary, Me.idclient_loan})
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle45.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle45.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle45.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle45.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle45.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewBeneficiary.DefaultCellStyle = DataGridViewCellStyle45
        Me.DataGridViewBeneficiary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewBeneficiary.Location = New System.Drawing.Point(23, 23)
        Me.DataGridViewBeneficiary.Name = "DataGridViewBeneficiary"
        Me.DataGridViewBeneficiary.ReadOnly = True
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle46.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle46.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle46.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle46.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewBeneficiary.RowHeadersDefaultCellStyle = DataGridViewCellStyle46
        Me.DataGridViewBeneficiary.Size = New System.Drawing.Size(831, 345)
    End Sub
End Class
