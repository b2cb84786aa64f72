' Lays out the loan application tab controls that InitializeComponent declares and creates, as in the
' sibling loan applications (frmLoanApplicationHousing first).
Partial Class frmLoanApplicationStraight2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyleH19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleH1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyleH9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.check_date = New ModuleCalendarCell.CalendarColumn()
        Me.CalendarColumn1 = New ModuleCalendarCell.CalendarColumn()
        '
        'LabelInterestType
        '
        Me.LabelInterestType.AutoSize = True
        Me.LabelInterestType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelInterestType.ForeColor = System.Drawing.Color.Black
        Me.LabelInterestType.Location = New System.Drawing.Point(23, 348)
        Me.LabelInterestType.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.LabelInterestType.Name = "LabelInterestType"
        Me.LabelInterestType.Size = New System.Drawing.Size(160, 20)
        Me.LabelInterestType.TabIndex = 19
        Me.LabelInterestType.Text = "Interest Rate"
        Me.LabelInterestType.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(23, 324)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(160, 20)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Number of Payments"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label9.Location = New System.Drawing.Point(23, 298)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(129, 19)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Mode of Payment"
        '
        'TextBoxInterestRate
        '
        Me.TextBoxInterestRate.BackColor = System.Drawing.Color.White
        Me.TextBoxInterestRate.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxInterestRate.Location = New System.Drawing.Point(189, 346)
        Me.TextBoxInterestRate.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxInterestRate.MaxLength = 7
        Me.TextBoxInterestRate.Name = "TextBoxInterestRate"
        Me.TextBoxInterestRate.Size = New System.Drawing.Size(118, 22)
        Me.TextBoxInterestRate.TabIndex = 6
        Me.TextBoxInterestRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxNumberPayment
        '
        Me.TextBoxNumberPayment.BackColor = System.Drawing.Color.White
        Me.TextBoxNumberPayment.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNumberPayment.Location = New System.Drawing.Point(189, 322)
        Me.TextBoxNumberPayment.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxNumberPayment.MaxLength = 3
        Me.TextBoxNumberPayment.Name = "TextBoxNumberPayment"
        Me.TextBoxNumberPayment.ReadOnly = True
        Me.TextBoxNumberPayment.Size = New System.Drawing.Size(118, 22)
        Me.TextBoxNumberPayment.TabIndex = 6
        Me.TextBoxNumberPayment.TabStop = False
        Me.TextBoxNumberPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBoxModePayment
        '
        Me.ComboBoxModePayment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxModePayment.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxModePayment.FormattingEnabled = True
        Me.ComboBoxModePayment.Location = New System.Drawing.Point(189, 296)
        Me.ComboBoxModePayment.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.ComboBoxModePayment.Name = "ComboBoxModePayment"
        Me.ComboBoxModePayment.Size = New System.Drawing.Size(118, 21)
        Me.ComboBoxModePayment.TabIndex = 5
        '
        'ButtonSelectClient
        '
        Me.ButtonSelectClient.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ButtonSelectClient.Location = New System.Drawing.Point(20, 20)
        Me.ButtonSelectClient.Margin = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.ButtonSelectClient.Name = "ButtonSelectClient"
        Me.ButtonSelectClient.Size = New System.Drawing.Size(105, 22)
        Me.ButtonSelectClient.TabIndex = 0
        Me.ButtonSelectClient.Text = "Select Client "
        Me.ButtonSelectClient.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Location = New System.Drawing.Point(23, 46)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 19)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Name"
        '
        'TextBoxClientName
        '
        Me.TextBoxClientName.BackColor = System.Drawing.Color.White
        Me.TextBoxClientName.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientName.Location = New System.Drawing.Point(189, 42)
        Me.TextBoxClientName.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxClientName.Name = "TextBoxClientName"
        Me.TextBoxClientName.ReadOnly = True
        Me.TextBoxClientName.Size = New System.Drawing.Size(248, 22)
        Me.TextBoxClientName.TabIndex = 13
        Me.TextBoxClientName.TabStop = False
        '
        'TextBoxClientCode
        '
        Me.TextBoxClientCode.BackColor = System.Drawing.Color.White
        Me.TextBoxClientCode.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientCode.Location = New System.Drawing.Point(189, 20)
        Me.TextBoxClientCode.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBoxClientCode.Name = "TextBoxClientCode"
        Me.TextBoxClientCode.ReadOnly = True
        Me.TextBoxClientCode.Size = New System.Drawing.Size(118, 22)
        Me.TextBoxClientCode.TabIndex = 12
        Me.TextBoxClientCode.TabStop = False
        Me.TextBoxClientCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(23, 130)
        Me.Label20.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(160, 20)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "Document Date"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TableLayoutPanelAddon
        '
        Me.TableLayoutPanelAddon.AutoSize = True
        Me.TableLayoutPanelAddon.ColumnCount = 3
        Me.TableLayoutPanelLoanApplication.SetColumnSpan(Me.TableLayoutPanelAddon, 2)
        Me.TableLayoutPanelAddon.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAddon.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAddon.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelAddon.Controls.Add(Me.RadioButtonAddOn1, 0, 0)
        Me.TableLayoutPanelAddon.Controls.Add(Me.RadioButtonDeductedInAdvance1, 1, 0)
        Me.TableLayoutPanelAddon.Controls.Add(Me.CheckBoxServiceFeeAddOn, 2, 0)
        Me.TableLayoutPanelAddon.Location = New System.Drawing.Point(437, 150)
        Me.TableLayoutPanelAddon.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelAddon.Name = "TableLayoutPanelAddon"
        Me.TableLayoutPanelAddon.RowCount = 1
        Me.TableLayoutPanelAddon.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelAddon.Size = New System.Drawing.Size(306, 23)
        Me.TableLayoutPanelAddon.TabIndex = 60
        '
        'RadioButtonAddOn1
        '
        Me.RadioButtonAddOn1.AutoSize = True
        Me.RadioButtonAddOn1.Location = New System.Drawing.Point(3, 3)
        Me.RadioButtonAddOn1.Margin = New System.Windows.Forms.Padding(3, 3, 8, 3)
        Me.RadioButtonAddOn1.Name = "RadioButtonAddOn1"
        Me.RadioButtonAddOn1.Size = New System.Drawing.Size(59, 17)
        Me.RadioButtonAddOn1.TabIndex = 8
        Me.RadioButtonAddOn1.Text = "Add-on"
        Me.RadioButtonAddOn1.UseVisualStyleBackColor = True
        '
        'RadioButtonDeductedInAdvance1
        '
        Me.RadioButtonDeductedInAdvance1.AutoSize = True
        Me.RadioButtonDeductedInAdvance1.Checked = True
        Me.RadioButtonDeductedInAdvance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonDeductedInAdvance1.Location = New System.Drawing.Point(80, 3)
        Me.RadioButtonDeductedInAdvance1.Margin = New System.Windows.Forms.Padding(10, 3, 9, 3)
        Me.RadioButtonDeductedInAdvance1.Name = "RadioButtonDeductedInAdvance1"
        Me.RadioButtonDeductedInAdvance1.Size = New System.Drawing.Size(72, 17)
        Me.RadioButtonDeductedInAdvance1.TabIndex = 9
        Me.RadioButtonDeductedInAdvance1.TabStop = True
        Me.RadioButtonDeductedInAdvance1.Text = "Deducted"
        Me.RadioButtonDeductedInAdvance1.UseVisualStyleBackColor = True
        '
        'CheckBoxServiceFeeAddOn
        '
        Me.CheckBoxServiceFeeAddOn.AutoSize = True
        Me.CheckBoxServiceFeeAddOn.Location = New System.Drawing.Point(181, 3)
        Me.CheckBoxServiceFeeAddOn.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.CheckBoxServiceFeeAddOn.Name = "CheckBoxServiceFeeAddOn"
        Me.CheckBoxServiceFeeAddOn.Size = New System.Drawing.Size(122, 17)
        Me.CheckBoxServiceFeeAddOn.TabIndex = 10
        Me.CheckBoxServiceFeeAddOn.TabStop = False
        Me.CheckBoxServiceFeeAddOn.Text = "Service Fee Add-On"
        Me.CheckBoxServiceFeeAddOn.UseVisualStyleBackColor = True
        '
        'DateTimePickerDocDate
        '
        Me.DateTimePickerDocDate.CustomFormat = "MMMM dd, yyyy"
        Me.DateTimePickerDocDate.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerDocDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerDocDate.Location = New System.Drawing.Point(189, 128)
        Me.DateTimePickerDocDate.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.DateTimePickerDocDate.Name = "DateTimePickerDocDate"
        Me.DateTimePickerDocDate.Size = New System.Drawing.Size(154, 22)
        Me.DateTimePickerDocDate.TabIndex = 43
        Me.DateTimePickerDocDate.TabStop = False
        '
        'TableLayoutPanelStraight
        '
        Me.TableLayoutPanelStraight.AutoSize = True
        Me.TableLayoutPanelStraight.ColumnCount = 3
        Me.TableLayoutPanelLoanApplication.SetColumnSpan(Me.TableLayoutPanelStraight, 2)
        Me.TableLayoutPanelStraight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelStraight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelStraight.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelStraight.Controls.Add(Me.RadioButtonDiminishing, 1, 0)
        Me.TableLayoutPanelStraight.Controls.Add(Me.RadioButtonStraight, 0, 0)
        Me.TableLayoutPanelStraight.Controls.Add(Me.CheckBoxDeclining, 2, 0)
        Me.TableLayoutPanelStraight.Location = New System.Drawing.Point(437, 126)
        Me.TableLayoutPanelStraight.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelStraight.Name = "TableLayoutPanelStraight"
        Me.TableLayoutPanelStraight.RowCount = 1
        Me.TableLayoutPanelStraight.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelStraight.Size = New System.Drawing.Size(254, 23)
        Me.TableLayoutPanelStraight.TabIndex = 58
        '
        'RadioButtonDiminishing
        '
        Me.RadioButtonDiminishing.AutoSize = True
        Me.RadioButtonDiminishing.Checked = True
        Me.RadioButtonDiminishing.Location = New System.Drawing.Point(80, 3)
        Me.RadioButtonDiminishing.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.RadioButtonDiminishing.Name = "RadioButtonDiminishing"
        Me.RadioButtonDiminishing.Size = New System.Drawing.Size(78, 17)
        Me.RadioButtonDiminishing.TabIndex = 1
        Me.RadioButtonDiminishing.TabStop = True
        Me.RadioButtonDiminishing.Text = "Diminishing"
        Me.RadioButtonDiminishing.UseVisualStyleBackColor = True
        '
        'RadioButtonStraight
        '
        Me.RadioButtonStraight.AutoSize = True
        Me.RadioButtonStraight.Location = New System.Drawing.Point(3, 3)
        Me.RadioButtonStraight.Margin = New System.Windows.Forms.Padding(3, 3, 6, 3)
        Me.RadioButtonStraight.Name = "RadioButtonStraight"
        Me.RadioButtonStraight.Size = New System.Drawing.Size(61, 17)
        Me.RadioButtonStraight.TabIndex = 0
        Me.RadioButtonStraight.Text = "Straight"
        Me.RadioButtonStraight.UseVisualStyleBackColor = True
        '
        'CheckBoxDeclining
        '
        Me.CheckBoxDeclining.AutoSize = True
        Me.CheckBoxDeclining.Location = New System.Drawing.Point(181, 3)
        Me.CheckBoxDeclining.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.CheckBoxDeclining.Name = "CheckBoxDeclining"
        Me.CheckBoxDeclining.Size = New System.Drawing.Size(70, 17)
        Me.CheckBoxDeclining.TabIndex = 2
        Me.CheckBoxDeclining.TabStop = False
        Me.CheckBoxDeclining.Text = "Declining"
        Me.CheckBoxDeclining.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label23.Location = New System.Drawing.Point(440, 107)
        Me.Label23.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(119, 19)
        Me.Label23.TabIndex = 59
        Me.Label23.Text = "Interest Method:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.TableLayoutPanelLoanApplication.SetColumnSpan(Me.Panel1, 4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(20, 173)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(844, 2)
        Me.Panel1.TabIndex = 62
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.TableLayoutPanelLoanApplication.SetColumnSpan(Me.Panel2, 4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(23, 286)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 10, 3, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(838, 2)
        Me.Panel2.TabIndex = 63
        '
        'CheckBoxCancelled
        '
        Me.CheckBoxCancelled.AutoCheck = False
        Me.CheckBoxCancelled.AutoSize = True
        Me.CheckBoxCancelled.Location = New System.Drawing.Point(443, 42)
        Me.CheckBoxCancelled.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.CheckBoxCancelled.Name = "CheckBoxCancelled"
        Me.CheckBoxCancelled.Size = New System.Drawing.Size(94, 17)
        Me.CheckBoxCancelled.TabIndex = 47
        Me.CheckBoxCancelled.TabStop = False
        Me.CheckBoxCancelled.Text = "Cancelled (F6)"
        Me.CheckBoxCancelled.UseVisualStyleBackColor = True
        '
        'CheckBoxServiceFeeAmortize
        '
        Me.CheckBoxServiceFeeAmortize.AutoSize = True
        Me.CheckBoxServiceFeeAmortize.Location = New System.Drawing.Point(618, 105)
        Me.CheckBoxServiceFeeAmortize.Margin = New System.Windows.Forms.Padding(50, 2, 0, 0)
        Me.CheckBoxServiceFeeAmortize.Name = "CheckBoxServiceFeeAmortize"
        Me.CheckBoxServiceFeeAmortize.Size = New System.Drawing.Size(132, 17)
        Me.CheckBoxServiceFeeAmortize.TabIndex = 7
        Me.CheckBoxServiceFeeAmortize.TabStop = False
        Me.CheckBoxServiceFeeAmortize.Text = "Service Fee Amortized"
        Me.CheckBoxServiceFeeAmortize.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightGray
        Me.TableLayoutPanelLoanApplication.SetColumnSpan(Me.Panel4, 4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(20, 96)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0, 2, 0, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(844, 2)
        Me.Panel4.TabIndex = 64
        '
        'TextBoxServiceFeeFixAmt
        '
        Me.TextBoxServiceFeeFixAmt.BackColor = System.Drawing.Color.White
        Me.TextBoxServiceFeeFixAmt.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxServiceFeeFixAmt.Location = New System.Drawing.Point(189, 394)
        Me.TextBoxServiceFeeFixAmt.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxServiceFeeFixAmt.MaxLength = 15
        Me.TextBoxServiceFeeFixAmt.Name = "TextBoxServiceFeeFixAmt"
        Me.TextBoxServiceFeeFixAmt.Size = New System.Drawing.Size(118, 22)
        Me.TextBoxServiceFeeFixAmt.TabIndex = 8
        Me.TextBoxServiceFeeFixAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label36.Location = New System.Drawing.Point(23, 396)
        Me.Label36.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(160, 25)
        Me.Label36.TabIndex = 66
        Me.Label36.Text = "Service Fee Amount"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(440, 396)
        Me.Label37.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(91, 13)
        Me.Label37.TabIndex = 68
        Me.Label37.Text = "Total Amortization"
        '
        'TextBoxLoanAmount
        '
        Me.TextBoxLoanAmount.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLoanAmount.Location = New System.Drawing.Point(189, 182)
        Me.TextBoxLoanAmount.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxLoanAmount.MaxLength = 20
        Me.TextBoxLoanAmount.Name = "TextBoxLoanAmount"
        Me.TextBoxLoanAmount.Size = New System.Drawing.Size(118, 22)
        Me.TextBoxLoanAmount.TabIndex = 1
        Me.TextBoxLoanAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label7.Location = New System.Drawing.Point(23, 184)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 19)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Principal Amount"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(23, 208)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 20)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "Loan Type"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBoxLoanType
        '
        Me.ComboBoxLoanType.BackColor = System.Drawing.Color.White
        Me.ComboBoxLoanType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxLoanType.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxLoanType.FormattingEnabled = True
        Me.ComboBoxLoanType.Location = New System.Drawing.Point(189, 206)
        Me.ComboBoxLoanType.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.ComboBoxLoanType.Name = "ComboBoxLoanType"
        Me.ComboBoxLoanType.Size = New System.Drawing.Size(244, 21)
        Me.ComboBoxLoanType.TabIndex = 2
        '
        'LabelTerms
        '
        Me.LabelTerms.AutoSize = True
        Me.LabelTerms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTerms.ForeColor = System.Drawing.Color.Black
        Me.LabelTerms.Location = New System.Drawing.Point(23, 256)
        Me.LabelTerms.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.LabelTerms.Name = "LabelTerms"
        Me.LabelTerms.Size = New System.Drawing.Size(160, 20)
        Me.LabelTerms.TabIndex = 6
        Me.LabelTerms.Text = "Terms"
        Me.LabelTerms.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(23, 232)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 4, 6, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 20)
        Me.Label6.TabIndex = 57
        Me.Label6.Text = "Charges Type"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBoxTerms
        '
        Me.TextBoxTerms.BackColor = System.Drawing.Color.White
        Me.TextBoxTerms.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTerms.Location = New System.Drawing.Point(189, 254)
        Me.TextBoxTerms.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxTerms.MaxLength = 10
        Me.TextBoxTerms.Name = "TextBoxTerms"
        Me.TextBoxTerms.Size = New System.Drawing.Size(118, 22)
        Me.TextBoxTerms.TabIndex = 4
        Me.TextBoxTerms.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBoxChargesType1
        '
        Me.ComboBoxChargesType1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxChargesType1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxChargesType1.FormattingEnabled = True
        Me.ComboBoxChargesType1.Location = New System.Drawing.Point(189, 230)
        Me.ComboBoxChargesType1.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.ComboBoxChargesType1.Name = "ComboBoxChargesType1"
        Me.ComboBoxChargesType1.Size = New System.Drawing.Size(244, 21)
        Me.ComboBoxChargesType1.TabIndex = 3
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.AutoSize = True
        Me.TableLayoutPanel10.ColumnCount = 3
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel10.Controls.Add(Me.RadioButtonPayroll, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.RadioButtonPDC, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.CheckBoxRestructured, 2, 0)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(616, 68)
        Me.TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(48, 3, 3, 3)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 1
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(215, 23)
        Me.TableLayoutPanel10.TabIndex = 69
        Me.TableLayoutPanel10.TabStop = True
        '
        'RadioButtonPayroll
        '
        Me.RadioButtonPayroll.AutoSize = True
        Me.RadioButtonPayroll.Checked = True
        Me.RadioButtonPayroll.Location = New System.Drawing.Point(3, 3)
        Me.RadioButtonPayroll.Name = "RadioButtonPayroll"
        Me.RadioButtonPayroll.Size = New System.Drawing.Size(56, 17)
        Me.RadioButtonPayroll.TabIndex = 7
        Me.RadioButtonPayroll.TabStop = True
        Me.RadioButtonPayroll.Text = "Payroll"
        Me.RadioButtonPayroll.UseVisualStyleBackColor = True
        '
        'RadioButtonPDC
        '
        Me.RadioButtonPDC.AutoSize = True
        Me.RadioButtonPDC.Location = New System.Drawing.Point(65, 3)
        Me.RadioButtonPDC.Name = "RadioButtonPDC"
        Me.RadioButtonPDC.Size = New System.Drawing.Size(47, 17)
        Me.RadioButtonPDC.TabIndex = 63
        Me.RadioButtonPDC.TabStop = True
        Me.RadioButtonPDC.Text = "PDC"
        Me.RadioButtonPDC.UseVisualStyleBackColor = True
        '
        'CheckBoxRestructured
        '
        Me.CheckBoxRestructured.AutoSize = True
        Me.CheckBoxRestructured.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBoxRestructured.Location = New System.Drawing.Point(127, 3)
        Me.CheckBoxRestructured.Name = "CheckBoxRestructured"
        Me.CheckBoxRestructured.Size = New System.Drawing.Size(85, 17)
        Me.CheckBoxRestructured.TabIndex = 64
        Me.CheckBoxRestructured.Text = "Restructured"
        Me.CheckBoxRestructured.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.AutoSize = True
        Me.TableLayoutPanel13.ColumnCount = 2
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.75622!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.24378!))
        Me.TableLayoutPanel13.Controls.Add(Me.TextBoxTotalAmortization, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.ButtonCalculateAmort2, 1, 0)
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(570, 392)
        Me.TableLayoutPanel13.Margin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 1
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(221, 29)
        Me.TableLayoutPanel13.TabIndex = 70
        '
        'TextBoxTotalAmortization
        '
        Me.TextBoxTotalAmortization.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalAmortization.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalAmortization.ForeColor = System.Drawing.Color.Black
        Me.TextBoxTotalAmortization.Location = New System.Drawing.Point(0, 2)
        Me.TextBoxTotalAmortization.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBoxTotalAmortization.Name = "TextBoxTotalAmortization"
        Me.TextBoxTotalAmortization.ReadOnly = True
        Me.TextBoxTotalAmortization.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxTotalAmortization.TabIndex = 67
        Me.TextBoxTotalAmortization.TabStop = False
        Me.TextBoxTotalAmortization.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonCalculateAmort2
        '
        Me.ButtonCalculateAmort2.Location = New System.Drawing.Point(110, 3)
        Me.ButtonCalculateAmort2.Name = "ButtonCalculateAmort2"
        Me.ButtonCalculateAmort2.Size = New System.Drawing.Size(107, 23)
        Me.ButtonCalculateAmort2.TabIndex = 68
        Me.ButtonCalculateAmort2.Text = "Create Amortization"
        Me.ButtonCalculateAmort2.UseVisualStyleBackColor = True
        '
        'TabPageAmortization
        '
        Me.TabPageAmortization.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPageAmortization.Location = New System.Drawing.Point(4, 32)
        Me.TabPageAmortization.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPageAmortization.Name = "TabPageAmortization"
        Me.TabPageAmortization.Size = New System.Drawing.Size(864, 430)
        Me.TabPageAmortization.TabIndex = 1
        Me.TabPageAmortization.Text = "Amortization"
        Me.TabPageAmortization.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.DataGridViewAmortization, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel7, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel8, 1, 3)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 5
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(864, 430)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'DataGridViewAmortization
        '
        Me.DataGridViewAmortization.AllowUserToAddRows = False
        Me.DataGridViewAmortization.AllowUserToDeleteRows = False
        Me.DataGridViewAmortization.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewAmortization.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DataGridViewAmortization.Location = New System.Drawing.Point(23, 26)
        Me.DataGridViewAmortization.Name = "DataGridViewAmortization"
        Me.DataGridViewAmortization.ReadOnly = True
        Me.DataGridViewAmortization.Size = New System.Drawing.Size(818, 312)
        Me.DataGridViewAmortization.TabIndex = 0
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.AutoSize = True
        Me.TableLayoutPanel7.ColumnCount = 7
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 135.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxTotalService, 4, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxTotalInterest, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxTotalAmort, 5, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxTotalPrincipal, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label25, 1, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(23, 344)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(818, 28)
        Me.TableLayoutPanel7.TabIndex = 1
        '
        'TextBoxTotalService
        '
        Me.TextBoxTotalService.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalService.Location = New System.Drawing.Point(383, 3)
        Me.TextBoxTotalService.Margin = New System.Windows.Forms.Padding(2, 3, 0, 3)
        Me.TextBoxTotalService.Name = "TextBoxTotalService"
        Me.TextBoxTotalService.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxTotalService.TabIndex = 0
        Me.TextBoxTotalService.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalInterest
        '
        Me.TextBoxTotalInterest.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalInterest.Location = New System.Drawing.Point(281, 3)
        Me.TextBoxTotalInterest.Margin = New System.Windows.Forms.Padding(2, 3, 0, 3)
        Me.TextBoxTotalInterest.Name = "TextBoxTotalInterest"
        Me.TextBoxTotalInterest.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxTotalInterest.TabIndex = 1
        Me.TextBoxTotalInterest.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalAmort
        '
        Me.TextBoxTotalAmort.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalAmort.Location = New System.Drawing.Point(485, 3)
        Me.TextBoxTotalAmort.Margin = New System.Windows.Forms.Padding(2, 3, 0, 3)
        Me.TextBoxTotalAmort.Name = "TextBoxTotalAmort"
        Me.TextBoxTotalAmort.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxTotalAmort.TabIndex = 3
        Me.TextBoxTotalAmort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalPrincipal
        '
        Me.TextBoxTotalPrincipal.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTotalPrincipal.Location = New System.Drawing.Point(179, 3)
        Me.TextBoxTotalPrincipal.Margin = New System.Windows.Forms.Padding(2, 3, 0, 3)
        Me.TextBoxTotalPrincipal.Name = "TextBoxTotalPrincipal"
        Me.TextBoxTotalPrincipal.Size = New System.Drawing.Size(100, 22)
        Me.TextBoxTotalPrincipal.TabIndex = 4
        Me.TextBoxTotalPrincipal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(138, 6)
        Me.Label25.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(36, 13)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Totals"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.AutoSize = True
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.Controls.Add(Me.ButtonCalculateAmort, 1, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(23, 378)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(818, 29)
        Me.TableLayoutPanel8.TabIndex = 2
        '
        'ButtonCalculateAmort
        '
        Me.ButtonCalculateAmort.Location = New System.Drawing.Point(695, 3)
        Me.ButtonCalculateAmort.Name = "ButtonCalculateAmort"
        Me.ButtonCalculateAmort.Size = New System.Drawing.Size(120, 23)
        Me.ButtonCalculateAmort.TabIndex = 0
        Me.ButtonCalculateAmort.Text = "Import Amortization"
        Me.ButtonCalculateAmort.UseVisualStyleBackColor = True
        '
        'TabPageNetProceeds
        '
        Me.TabPageNetProceeds.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageNetProceeds.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPageNetProceeds.Location = New System.Drawing.Point(4, 32)
        Me.TabPageNetProceeds.Name = "TabPageNetProceeds"
        Me.TabPageNetProceeds.Size = New System.Drawing.Size(864, 430)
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
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(864, 430)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'dgvTranDet
        '
        Me.dgvTranDet.AllowUserToAddRows = False
        Me.dgvTranDet.AllowUserToDeleteRows = False
        Me.dgvTranDet.BackgroundColor = System.Drawing.Color.White
        Me.dgvTranDet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvTranDet.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvTranDet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTranDet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num_loan, Me.doc_num_ar, Me.client_code, Me.account_name, Me.gl4_code, Me.gl4_name, Me.debit, Me.credit, Me.debit2, Me.credit2, Me.idtrandet_netproceed, Me.idtran1, Me.idgl4, Me.idclient, Me.idloan, Me.idaccount_register, Me.idloan_previous})
        DataGridViewCellStyleH19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyleH19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyleH19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyleH19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyleH19.SelectionBackColor = System.Drawing.Color.ForestGreen
        DataGridViewCellStyleH19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyleH19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvTranDet.DefaultCellStyle = DataGridViewCellStyleH19
        Me.dgvTranDet.Location = New System.Drawing.Point(20, 20)
        Me.dgvTranDet.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvTranDet.Name = "dgvTranDet"
        Me.dgvTranDet.Size = New System.Drawing.Size(724, 210)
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
        'check_date
        '
        Me.check_date.DataPropertyName = "check_date"
        DataGridViewCellStyleH1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.check_date.DefaultCellStyle = DataGridViewCellStyleH1
        Me.check_date.HeaderText = "Check Date"
        Me.check_date.Name = "check_date"
        Me.check_date.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.check_date.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.check_date.Width = 80
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(439, 6)
        Me.Label21.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 13)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "Loan Number"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 34)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 6, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "Account Number"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(439, 34)
        Me.Label19.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(97, 13)
        Me.Label19.TabIndex = 49
        Me.Label19.Text = "Total Loan Amount"
        '
        'CalendarColumn1
        '
        Me.CalendarColumn1.DataPropertyName = "check_date"
        DataGridViewCellStyleH9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CalendarColumn1.DefaultCellStyle = DataGridViewCellStyleH9
        Me.CalendarColumn1.HeaderText = "Check Date"
        Me.CalendarColumn1.Name = "CalendarColumn1"
        Me.CalendarColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CalendarColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.CalendarColumn1.Width = 80
        '
        'CheckBoxVariableDates
        '
        Me.CheckBoxVariableDates.AutoSize = True
        Me.CheckBoxVariableDates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxVariableDates.Name = "CheckBoxVariableDates"
        Me.CheckBoxVariableDates.Size = New System.Drawing.Size(131, 17)
        Me.CheckBoxVariableDates.TabIndex = 61
        Me.CheckBoxVariableDates.Text = "Variable Dates (1st/2nd half)"
        Me.CheckBoxVariableDates.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.AutoSize = True
        Me.TableLayoutPanel14.ColumnCount = 1
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.TextBox1stHalf, 0, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(131, 22)
        Me.TableLayoutPanel14.TabIndex = 60
        '
        'TextBox1stHalf
        '
        Me.TextBox1stHalf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1stHalf.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBox1stHalf.Name = "TextBox1stHalf"
        Me.TextBox1stHalf.Size = New System.Drawing.Size(60, 20)
        Me.TextBox1stHalf.TabIndex = 62
        Me.TextBox1stHalf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.AutoSize = True
        Me.TableLayoutPanel15.ColumnCount = 1
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.TextBox2ndHalf, 0, 0)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel15.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 1
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(131, 22)
        Me.TableLayoutPanel15.TabIndex = 60
        '
        'TextBox2ndHalf
        '
        Me.TextBox2ndHalf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2ndHalf.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.TextBox2ndHalf.Name = "TextBox2ndHalf"
        Me.TextBox2ndHalf.Size = New System.Drawing.Size(60, 20)
        Me.TextBox2ndHalf.TabIndex = 63
        Me.TextBox2ndHalf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckBoxOverrideAmort
        '
        Me.CheckBoxOverrideAmort.AutoSize = True
        Me.CheckBoxOverrideAmort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBoxOverrideAmort.Name = "CheckBoxOverrideAmort"
        Me.CheckBoxOverrideAmort.Size = New System.Drawing.Size(131, 17)
        Me.CheckBoxOverrideAmort.TabIndex = 64
        Me.CheckBoxOverrideAmort.Text = "Override Amortization"
        Me.CheckBoxOverrideAmort.UseVisualStyleBackColor = True
        '
        'RadioButtonDateGranted
        '
        Me.RadioButtonDateGranted.AutoSize = True
        Me.RadioButtonDateGranted.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadioButtonDateGranted.Name = "RadioButtonDateGranted"
        Me.RadioButtonDateGranted.Size = New System.Drawing.Size(131, 17)
        Me.RadioButtonDateGranted.TabIndex = 65
        Me.RadioButtonDateGranted.Text = ""
        Me.RadioButtonDateGranted.UseVisualStyleBackColor = True
        '
        'RadioButtonFirstPayment
        '
        Me.RadioButtonFirstPayment.AutoSize = True
        Me.RadioButtonFirstPayment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadioButtonFirstPayment.Name = "RadioButtonFirstPayment"
        Me.RadioButtonFirstPayment.Size = New System.Drawing.Size(131, 17)
        Me.RadioButtonFirstPayment.TabIndex = 66
        Me.RadioButtonFirstPayment.Text = ""
        Me.RadioButtonFirstPayment.UseVisualStyleBackColor = True
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.CheckBoxServiceFeeAmortize, 4, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label19, 3, 1)
        Me.TableLayoutPanelLoanApplication.Controls.Add(Me.CheckBoxOverrideAmort, 3, 19)
    End Sub
End Class
