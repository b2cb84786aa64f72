Partial Class frmLoanApplicationStraight2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoanApplicationStraight2))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridViewCoMaker.TabIndex = 0
        Me.BindingNavigatorComaker.AddNewItem = Nothing
        Me.BindingNavigatorComaker.BackColor = System.Drawing.Color.White
        Me.BindingNavigatorComaker.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigatorComaker.DeleteItem = Nothing
        Me.BindingNavigatorComaker.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.ToolStripButtonDelete, Me.BindingNavigatorSeparator2, Me.ToolStripButtonAddComaker})
        Me.BindingNavigatorComaker.Location = New System.Drawing.Point(20, 258)
        Me.BindingNavigatorComaker.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigatorComaker.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigatorComaker.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigatorComaker.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigatorComaker.Name = "BindingNavigatorComaker"
        Me.BindingNavigatorComaker.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigatorComaker.Size = New System.Drawing.Size(880, 25)
        Me.BindingNavigatorComaker.TabIndex = 1
        Me.BindingNavigatorComaker.Text = "BindingNavigatorCoMaker"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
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
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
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
        'ToolStripButtonDelete
        '
        Me.ToolStripButtonDelete.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonDelete.Image = CType(resources.GetObject("ToolStripButtonDelete.Image"), System.Drawing.Image)
        Me.ToolStripButtonDelete.Name = "ToolStripButtonDelete"
        Me.ToolStripButtonDelete.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonDelete.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonDelete.Text = "Delete"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonAddComaker
        '
        Me.ToolStripButtonAddComaker.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAddComaker.Image = CType(resources.GetObject("ToolStripButtonAddComaker.Image"), System.Drawing.Image)
        Me.ToolStripButtonAddComaker.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddComaker.Name = "ToolStripButtonAddComaker"
        Me.ToolStripButtonAddComaker.Size = New System.Drawing.Size(33, 22)
        Me.ToolStripButtonAddComaker.Text = "Add"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel3.ColumnCount = 9
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxClientCode2, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxClientName2, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBoxClosed, 5, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxLoanNumber2, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxTotalLoanAmount, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBoxPosted, 6, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBoxReleased, 7, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 35)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 2.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(940, 45)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'TextBoxClientCode2
        '
        Me.TextBoxClientCode2.BackColor = System.Drawing.Color.White
        Me.TextBoxClientCode2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxClientCode2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientCode2.ForeColor = System.Drawing.Color.Black
        Me.TextBoxClientCode2.Location = New System.Drawing.Point(12, 4)
        Me.TextBoxClientCode2.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxClientCode2.Name = "TextBoxClientCode2"
        Me.TextBoxClientCode2.ReadOnly = True
        Me.TextBoxClientCode2.Size = New System.Drawing.Size(183, 29)
        Me.TextBoxClientCode2.TabIndex = 1
        Me.TextBoxClientCode2.TabStop = False
        Me.TextBoxClientCode2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxClientName2
        '
        Me.TextBoxClientName2.BackColor = System.Drawing.Color.White
        Me.TextBoxClientName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxClientName2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxClientName2.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.TextBoxClientName2.ForeColor = System.Drawing.Color.Black
        Me.TextBoxClientName2.Location = New System.Drawing.Point(199, 4)
        Me.TextBoxClientName2.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxClientName2.Name = "TextBoxClientName2"
        Me.TextBoxClientName2.ReadOnly = True
        Me.TextBoxClientName2.Size = New System.Drawing.Size(282, 29)
        Me.TextBoxClientName2.TabIndex = 2
        Me.TextBoxClientName2.TabStop = False
        Me.TextBoxClientName2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBoxClosed
        '
        Me.CheckBoxClosed.AutoSize = True
        Me.CheckBoxClosed.BackColor = System.Drawing.Color.White
        Me.CheckBoxClosed.Enabled = False
        Me.CheckBoxClosed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxClosed.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxClosed.Location = New System.Drawing.Point(720, 4)
        Me.CheckBoxClosed.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxClosed.Name = "CheckBoxClosed"
        Me.CheckBoxClosed.Size = New System.Drawing.Size(55, 17)
        Me.CheckBoxClosed.TabIndex = 46
        Me.CheckBoxClosed.TabStop = False
        Me.CheckBoxClosed.Text = "Closed"
        Me.CheckBoxClosed.UseVisualStyleBackColor = False
        '
        'TextBoxLoanNumber2
        '
        Me.TextBoxLoanNumber2.BackColor = System.Drawing.Color.White
        Me.TextBoxLoanNumber2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxLoanNumber2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxLoanNumber2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLoanNumber2.ForeColor = System.Drawing.Color.Black
        Me.TextBoxLoanNumber2.Location = New System.Drawing.Point(485, 4)
        Me.TextBoxLoanNumber2.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxLoanNumber2.Name = "TextBoxLoanNumber2"
        Me.TextBoxLoanNumber2.ReadOnly = True
        Me.TextBoxLoanNumber2.Size = New System.Drawing.Size(110, 29)
        Me.TextBoxLoanNumber2.TabIndex = 4
        Me.TextBoxLoanNumber2.TabStop = False
        Me.TextBoxLoanNumber2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxTotalLoanAmount
        '
        Me.TextBoxTotalLoanAmount.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalLoanAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTotalLoanAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxTotalLoanAmount.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalLoanAmount.ForeColor = System.Drawing.Color.Black
        Me.TextBoxTotalLoanAmount.Location = New System.Drawing.Point(599, 4)
        Me.TextBoxTotalLoanAmount.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxTotalLoanAmount.Name = "TextBoxTotalLoanAmount"
        Me.TextBoxTotalLoanAmount.ReadOnly = True
        Me.TextBoxTotalLoanAmount.Size = New System.Drawing.Size(117, 29)
        Me.TextBoxTotalLoanAmount.TabIndex = 50
        Me.TextBoxTotalLoanAmount.TabStop = False
        Me.TextBoxTotalLoanAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBoxPosted
        '
        Me.CheckBoxPosted.AutoCheck = False
        Me.CheckBoxPosted.AutoSize = True
        Me.CheckBoxPosted.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxPosted.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxPosted.Location = New System.Drawing.Point(779, 4)
        Me.CheckBoxPosted.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxPosted.Name = "CheckBoxPosted"
        Me.CheckBoxPosted.Size = New System.Drawing.Size(77, 17)
        Me.CheckBoxPosted.TabIndex = 45
        Me.CheckBoxPosted.TabStop = False
        Me.CheckBoxPosted.Text = "Posted (F5)"
        Me.CheckBoxPosted.UseVisualStyleBackColor = False
        '
        'CheckBoxReleased
        '
        Me.CheckBoxReleased.AutoCheck = False
        Me.CheckBoxReleased.AutoSize = True
        Me.CheckBoxReleased.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxReleased.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxReleased.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxReleased.Location = New System.Drawing.Point(860, 4)
        Me.CheckBoxReleased.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBoxReleased.Name = "CheckBoxReleased"
        Me.CheckBoxReleased.Size = New System.Drawing.Size(68, 17)
        Me.CheckBoxReleased.TabIndex = 44
        Me.CheckBoxReleased.TabStop = False
        Me.CheckBoxReleased.Text = "Released"
        Me.CheckBoxReleased.UseVisualStyleBackColor = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "doc_num_loan"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Loan Ref"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 75
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "doc_num_ar"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Acct Ref"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 75
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "client_code"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 80
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "account_name"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "gl4_code"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 60
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "gl4_name"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Title"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "debit"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "n2"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn7.HeaderText = "Debit"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "credit"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "n2"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn8.HeaderText = "Credit"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "idtrandet_netproceed"
        Me.DataGridViewTextBoxColumn9.HeaderText = "idtrandet_netproceed"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Visible = False
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "idtran"
        Me.DataGridViewTextBoxColumn10.HeaderText = "idtran"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Visible = False
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "idgl4"
        Me.DataGridViewTextBoxColumn11.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Visible = False
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "idclient"
        Me.DataGridViewTextBoxColumn12.HeaderText = "idclient"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Visible = False
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "idloan"
        Me.DataGridViewTextBoxColumn13.HeaderText = "idloan"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Visible = False
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "idaccount_register"
        Me.DataGridViewTextBoxColumn14.HeaderText = "idaccount_register"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Visible = False
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "idloan_previous"
        Me.DataGridViewTextBoxColumn15.HeaderText = "idloan_previous"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Visible = False
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "idaccount_register"
        Me.DataGridViewTextBoxColumn16.HeaderText = "idaccount_register"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Visible = False
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "idloan_previous"
        Me.DataGridViewTextBoxColumn17.HeaderText = "idloan_previous"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Visible = False
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "pay_no"
        Me.DataGridViewTextBoxColumn18.HeaderText = "pay_number"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Width = 50
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "bankname"
        Me.DataGridViewTextBoxColumn19.HeaderText = "check_date"
        Me.DataGridViewTextBoxColumn19.MaxInputLength = 45
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "bank_account"
        Me.DataGridViewTextBoxColumn20.HeaderText = "principal"
        Me.DataGridViewTextBoxColumn20.MaxInputLength = 45
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "check_number"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn21.HeaderText = "Check Number"
        Me.DataGridViewTextBoxColumn21.MaxInputLength = 45
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Width = 80
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "check_amount"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "n2"
        Me.DataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn22.HeaderText = "Check Amount"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "principal"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "n2"
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn23.HeaderText = "Principal"
        Me.DataGridViewTextBoxColumn23.MaxInputLength = 15
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.Width = 80
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "interest"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "n2"
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn24.HeaderText = "Interest"
        Me.DataGridViewTextBoxColumn24.MaxInputLength = 15
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.Width = 80
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "service_fee"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "n2"
        Me.DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn25.HeaderText = "Service Fee"
        Me.DataGridViewTextBoxColumn25.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.Width = 80
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "idloan"
        Me.DataGridViewTextBoxColumn26.HeaderText = "idloan"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        Me.DataGridViewTextBoxColumn26.Visible = False
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "idbank"
        Me.DataGridViewTextBoxColumn27.HeaderText = "idbank1"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        Me.DataGridViewTextBoxColumn27.Visible = False
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "idpdc"
        Me.DataGridViewTextBoxColumn28.HeaderText = "idpdc"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.Visible = False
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.check_number.DefaultCellStyle = DataGridViewCellStyle8
        Me.check_number.HeaderText = "Check Number"
        Me.check_number.MaxInputLength = 45
        Me.check_number.Name = "check_number"
        Me.check_number.Width = 80
        '
        'check_amount
        '
        Me.check_amount.DataPropertyName = "check_amount"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "n2"
        Me.check_amount.DefaultCellStyle = DataGridViewCellStyle9
        Me.check_amount.HeaderText = "Check Amount"
        Me.check_amount.Name = "check_amount"
        Me.check_amount.ReadOnly = True
        '
        'principal
        '
        Me.principal.DataPropertyName = "principal"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "n2"
        Me.principal.DefaultCellStyle = DataGridViewCellStyle10
        Me.principal.HeaderText = "Principal"
        Me.principal.MaxInputLength = 15
        Me.principal.Name = "principal"
        Me.principal.Width = 80
        '
        'interest
        '
        Me.interest.DataPropertyName = "interest"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "n2"
        Me.interest.DefaultCellStyle = DataGridViewCellStyle11
        Me.interest.HeaderText = "Interest"
        Me.interest.MaxInputLength = 15
        Me.interest.Name = "interest"
        Me.interest.Width = 80
        '
        'service_fee
        '
        Me.service_fee.DataPropertyName = "service_fee"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "n2"
        Me.service_fee.DefaultCellStyle = DataGridViewCellStyle12
        Me.service_fee.HeaderText = "Service Fee"
        Me.service_fee.MaxInputLength = 10
        Me.service_fee.Name = "service_fee"
        Me.service_fee.Width = 80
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
        'check_date1
        '
        Me.check_date1.DataPropertyName = "check_date"
        Me.check_date1.HeaderText = "check_date"
        Me.check_date1.Name = "check_date1"
        '
        'frmLoanApplicationStraight2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 671)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmLoanApplicationStraight2"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Loan Application"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabControlLoanApplication.ResumeLayout(False)
        Me.TabPageLoanApplication.ResumeLayout(False)
        Me.TabPageLoanApplication.PerformLayout()
        Me.TableLayoutPanelLoanApplication.ResumeLayout(False)
        Me.TableLayoutPanelLoanApplication.PerformLayout()
        Me.TableLayoutPanelAddon.ResumeLayout(False)
        Me.TableLayoutPanelAddon.PerformLayout()
        Me.TableLayoutPanelStraight.ResumeLayout(False)
        Me.TableLayoutPanelStraight.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.TabPageAmortization.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.DataGridViewAmortization, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TabPageNetProceeds.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.dgvTranDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TabPageOtherDetails.ResumeLayout(False)
        Me.TabPageOtherDetails.PerformLayout()
        Me.TableLayoutPanelOtherDetails.ResumeLayout(False)
        Me.TableLayoutPanelOtherDetails.PerformLayout()
        Me.TabPagePDC.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        CType(Me.DataGridViewPDC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.TabPageCoMaker.ResumeLayout(False)
        Me.TableLayoutPanelCoMaker.ResumeLayout(False)
        Me.TableLayoutPanelCoMaker.PerformLayout()
        CType(Me.DataGridViewCoMaker, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorComaker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorComaker.ResumeLayout(False)
        Me.BindingNavigatorComaker.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub


End Class
