Partial Class frmLoanApplicationWithShare
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoanApplicationWithShare))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.Controls.Add(Me.ButtonDeleteItemCheck, 2, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.CheckBoxDeleteMultiSelect, 3, 2)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(23, 294)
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
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(23, 237)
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
        Me.TabPageCoMaker.Size = New System.Drawing.Size(874, 410)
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
        Me.TableLayoutPanelCoMaker.Size = New System.Drawing.Size(874, 410)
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
        Me.DataGridViewCoMaker.TabIndex = 0
        '
        'BindingNavigatorComaker
        '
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
        Me.BindingNavigatorComaker.Size = New System.Drawing.Size(834, 25)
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
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel3.ColumnCount = 8
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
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
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(894, 45)
        Me.TableLayoutPanel3.TabIndex = 4
        '
        'TextBoxClientCode2
        '
        Me.TextBoxClientCode2.BackColor = System.Drawing.Color.White
        Me.TextBoxClientCode2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxClientCode2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxClientCode2.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!)
        Me.TextBoxClientCode2.ForeColor = System.Drawing.Color.Black
        Me.TextBoxClientCode2.Location = New System.Drawing.Point(10, 4)
        Me.TextBoxClientCode2.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxClientCode2.Name = "TextBoxClientCode2"
        Me.TextBoxClientCode2.ReadOnly = True
        Me.TextBoxClientCode2.Size = New System.Drawing.Size(100, 29)
        Me.TextBoxClientCode2.TabIndex = 1
        Me.TextBoxClientCode2.TabStop = False
        Me.TextBoxClientCode2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxClientName2
        '
        Me.TextBoxClientName2.BackColor = System.Drawing.Color.White
        Me.TextBoxClientName2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxClientName2.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!)
        Me.TextBoxClientName2.ForeColor = System.Drawing.Color.Black
        Me.TextBoxClientName2.Location = New System.Drawing.Point(114, 4)
        Me.TextBoxClientName2.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxClientName2.Name = "TextBoxClientName2"
        Me.TextBoxClientName2.ReadOnly = True
        Me.TextBoxClientName2.Size = New System.Drawing.Size(216, 29)
        Me.TextBoxClientName2.TabIndex = 2
        Me.TextBoxClientName2.TabStop = False
        Me.TextBoxClientName2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBoxClosed
        '
        Me.CheckBoxClosed.AutoSize = True
        Me.CheckBoxClosed.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxClosed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxClosed.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxClosed.Location = New System.Drawing.Point(611, 6)
        Me.CheckBoxClosed.Margin = New System.Windows.Forms.Padding(6, 4, 0, 0)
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
        Me.TextBoxLoanNumber2.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!)
        Me.TextBoxLoanNumber2.ForeColor = System.Drawing.Color.Black
        Me.TextBoxLoanNumber2.Location = New System.Drawing.Point(334, 4)
        Me.TextBoxLoanNumber2.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxLoanNumber2.Name = "TextBoxLoanNumber2"
        Me.TextBoxLoanNumber2.ReadOnly = True
        Me.TextBoxLoanNumber2.Size = New System.Drawing.Size(132, 29)
        Me.TextBoxLoanNumber2.TabIndex = 4
        Me.TextBoxLoanNumber2.TabStop = False
        Me.TextBoxLoanNumber2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxTotalLoanAmount
        '
        Me.TextBoxTotalLoanAmount.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalLoanAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxTotalLoanAmount.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!)
        Me.TextBoxTotalLoanAmount.ForeColor = System.Drawing.Color.Black
        Me.TextBoxTotalLoanAmount.Location = New System.Drawing.Point(470, 4)
        Me.TextBoxTotalLoanAmount.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxTotalLoanAmount.Name = "TextBoxTotalLoanAmount"
        Me.TextBoxTotalLoanAmount.ReadOnly = True
        Me.TextBoxTotalLoanAmount.Size = New System.Drawing.Size(133, 29)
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
        Me.CheckBoxPosted.Location = New System.Drawing.Point(672, 6)
        Me.CheckBoxPosted.Margin = New System.Windows.Forms.Padding(6, 4, 0, 4)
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
        Me.CheckBoxReleased.Location = New System.Drawing.Point(755, 6)
        Me.CheckBoxReleased.Margin = New System.Windows.Forms.Padding(6, 4, 0, 4)
        Me.CheckBoxReleased.Name = "CheckBoxReleased"
        Me.CheckBoxReleased.Size = New System.Drawing.Size(119, 17)
        Me.CheckBoxReleased.TabIndex = 44
        Me.CheckBoxReleased.TabStop = False
        Me.CheckBoxReleased.Text = "Released (CTRL+R)"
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
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "n2"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn7.HeaderText = "Debit"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 70
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "credit"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "n2"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle14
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
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.Visible = False
        Me.DataGridViewTextBoxColumn14.Width = 75
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "idloan_previous"
        Me.DataGridViewTextBoxColumn15.HeaderText = "idloan_previous"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn15.Visible = False
        Me.DataGridViewTextBoxColumn15.Width = 75
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "idaccount_register"
        Me.DataGridViewTextBoxColumn16.HeaderText = "idaccount_register"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn16.Visible = False
        Me.DataGridViewTextBoxColumn16.Width = 80
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "idloan_previous"
        Me.DataGridViewTextBoxColumn17.HeaderText = "idloan_previous"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn17.Visible = False
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "pay_no"
        Me.DataGridViewTextBoxColumn18.HeaderText = "pay_number"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "bank_account"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "n2"
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn20.HeaderText = "principal"
        Me.DataGridViewTextBoxColumn20.MaxInputLength = 45
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "check_number"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn21.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn21.HeaderText = "Check Number"
        Me.DataGridViewTextBoxColumn21.MaxInputLength = 45
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn21.Width = 80
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "check_amount"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "n2"
        Me.DataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn22.HeaderText = "Check Amount"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.Visible = False
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "principal"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "n2"
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn23.HeaderText = "Principal"
        Me.DataGridViewTextBoxColumn23.MaxInputLength = 15
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.Visible = False
        Me.DataGridViewTextBoxColumn23.Width = 80
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "interest"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "n2"
        Me.DataGridViewTextBoxColumn24.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn24.HeaderText = "Interest"
        Me.DataGridViewTextBoxColumn24.MaxInputLength = 15
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.Visible = False
        Me.DataGridViewTextBoxColumn24.Width = 80
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "service_fee"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "n2"
        Me.DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn25.HeaderText = "Service Fee"
        Me.DataGridViewTextBoxColumn25.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.Visible = False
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
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.DataPropertyName = "idaccount_register"
        Me.DataGridViewTextBoxColumn29.HeaderText = "idaccount_register"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.Visible = False
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.DataPropertyName = "idloan_previous"
        Me.DataGridViewTextBoxColumn30.HeaderText = "idloan_previous"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.Visible = False
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.DataPropertyName = "pay_no"
        Me.DataGridViewTextBoxColumn31.HeaderText = "Pay No."
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        Me.DataGridViewTextBoxColumn31.Width = 30
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn32.DataPropertyName = "bankname"
        Me.DataGridViewTextBoxColumn32.HeaderText = "Bank"
        Me.DataGridViewTextBoxColumn32.MaxInputLength = 45
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.ReadOnly = True
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.DataPropertyName = "bank_account"
        Me.DataGridViewTextBoxColumn33.HeaderText = "Bank Account"
        Me.DataGridViewTextBoxColumn33.MaxInputLength = 45
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.DataPropertyName = "check_number"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn34.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn34.HeaderText = "Check Number"
        Me.DataGridViewTextBoxColumn34.MaxInputLength = 45
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.Width = 80
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.DataPropertyName = "check_amount"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "n2"
        Me.DataGridViewTextBoxColumn35.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn35.HeaderText = "Check Amount"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.DataPropertyName = "principal"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "n2"
        Me.DataGridViewTextBoxColumn36.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn36.HeaderText = "Principal"
        Me.DataGridViewTextBoxColumn36.MaxInputLength = 15
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.Width = 80
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.DataPropertyName = "interest"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "n2"
        Me.DataGridViewTextBoxColumn37.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn37.HeaderText = "Interest"
        Me.DataGridViewTextBoxColumn37.MaxInputLength = 15
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.Width = 80
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.DataPropertyName = "service_fee"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "n2"
        Me.DataGridViewTextBoxColumn38.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn38.HeaderText = "Service Fee"
        Me.DataGridViewTextBoxColumn38.MaxInputLength = 10
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.Width = 80
        '
        'CalendarColumn1
        '
        Me.CalendarColumn1.DataPropertyName = "check_date"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "d"
        Me.CalendarColumn1.DefaultCellStyle = DataGridViewCellStyle6
        Me.CalendarColumn1.HeaderText = "Check Date"
        Me.CalendarColumn1.Name = "CalendarColumn1"
        Me.CalendarColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CalendarColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.DataPropertyName = "idloan"
        Me.DataGridViewTextBoxColumn39.HeaderText = "idloan"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.ReadOnly = True
        Me.DataGridViewTextBoxColumn39.Visible = False
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.DataPropertyName = "idbank"
        Me.DataGridViewTextBoxColumn40.HeaderText = "idbank1"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        Me.DataGridViewTextBoxColumn40.Visible = False
        '
        'DataGridViewTextBoxColumn41
        '
        Me.DataGridViewTextBoxColumn41.DataPropertyName = "idpdc"
        Me.DataGridViewTextBoxColumn41.HeaderText = "idpdc"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.Visible = False
        '
        'frmLoanApplicationWithShare
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(894, 611)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmLoanApplicationWithShare"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Loan Application - With Share"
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
