Partial Class frmAdjustmentGenerator2
    Inherits System.Windows.Forms.Form

    ' The screen's layout: computation settings (left), posting (right), the computed accounts
    ' grid and the totals. Written from the controls the form's code uses.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New Label()
        Me.TableLayoutPanel3 = New TableLayoutPanel()
        Me.RadioButtonMonthly = New RadioButton()
        Me.RadioButtonQuarterly = New RadioButton()
        Me.RadioButton6Month = New RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtMonthEndDate = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboAccountRegister = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtInterestPerAnnum = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMinimumBalanceToCompute = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.rbAverageDailyBalance = New System.Windows.Forms.RadioButton()
        Me.rbLowestBalance = New System.Windows.Forms.RadioButton()
        Me.Label10 = New Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.RadioButtonCode = New RadioButton()
        Me.RadioButtonName = New RadioButton()
        Me.chkComputeDormant = New System.Windows.Forms.CheckBox()
        Me.btnProcess = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtPostingDate = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblDocNumber = New System.Windows.Forms.Label()
        Me.btnSelectDocument = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboInterestExpense = New System.Windows.Forms.ComboBox()
        Me.ButtonRecipientMember = New Button()
        Me.TextBoxRecipientMember = New TextBox()
        Me.TextBoxAmountWithdraw = New TextBox()
        Me.TextBox1 = New TextBox()
        Me.CheckBoxDamayanOnly = New CheckBox()
        Me.btnPostInterest = New System.Windows.Forms.Button()
        Me.dgvData = New System.Windows.Forms.DataGridView()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblNumberItems = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTotalSavingsCurrentBalance = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblTotalAverage = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTotalInterestAverage = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblTotalLowest = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblTotalLowestInterest = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblADBItems = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblLowestItems = New System.Windows.Forms.Label()
        Me.lblDormantItems = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.Controls.Add(Me.GroupBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox1.Size = New System.Drawing.Size(560, 262)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Text = "Computation"
        '
        'Label19
        '
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.Label19.Location = New System.Drawing.Point(6, 22)
        Me.Label19.Size = New System.Drawing.Size(140, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Period"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel3
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel3)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(150, 20)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(400, 27)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        '
        'RadioButtonMonthly
        '
        Me.TableLayoutPanel3.Controls.Add(Me.RadioButtonMonthly, 0, 0)
        Me.RadioButtonMonthly.Name = "RadioButtonMonthly"
        Me.RadioButtonMonthly.Text = "Monthly"
        Me.RadioButtonMonthly.AutoSize = True
        Me.RadioButtonMonthly.Checked = True
        '
        'RadioButtonQuarterly
        '
        Me.TableLayoutPanel3.Controls.Add(Me.RadioButtonQuarterly, 1, 0)
        Me.RadioButtonQuarterly.Name = "RadioButtonQuarterly"
        Me.RadioButtonQuarterly.Text = "Quarterly"
        Me.RadioButtonQuarterly.AutoSize = True
        '
        'RadioButton6Month
        '
        Me.TableLayoutPanel3.Controls.Add(Me.RadioButton6Month, 2, 0)
        Me.RadioButton6Month.Name = "RadioButton6Month"
        Me.RadioButton6Month.Text = "6 Months"
        Me.RadioButton6Month.AutoSize = True
        '
        'Label5
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.Label5.Location = New System.Drawing.Point(6, 51)
        Me.Label5.Size = New System.Drawing.Size(140, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "First month"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtMonthEndDate
        '
        Me.GroupBox1.Controls.Add(Me.dtMonthEndDate)
        Me.dtMonthEndDate.Location = New System.Drawing.Point(150, 51)
        Me.dtMonthEndDate.Size = New System.Drawing.Size(180, 20)
        Me.dtMonthEndDate.Name = "dtMonthEndDate"
        Me.dtMonthEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMonthEndDate.CustomFormat = "MMMM yyyy"
        '
        'Label12
        '
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.Label12.Location = New System.Drawing.Point(6, 109)
        Me.Label12.Size = New System.Drawing.Size(140, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Credit interest to"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboAccountRegister
        '
        Me.GroupBox1.Controls.Add(Me.cboAccountRegister)
        Me.cboAccountRegister.Location = New System.Drawing.Point(150, 109)
        Me.cboAccountRegister.Size = New System.Drawing.Size(330, 21)
        Me.cboAccountRegister.Name = "cboAccountRegister"
        Me.cboAccountRegister.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label2
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.Label2.Location = New System.Drawing.Point(6, 138)
        Me.Label2.Size = New System.Drawing.Size(140, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Interest per annum (%)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInterestPerAnnum
        '
        Me.GroupBox1.Controls.Add(Me.txtInterestPerAnnum)
        Me.txtInterestPerAnnum.Location = New System.Drawing.Point(150, 138)
        Me.txtInterestPerAnnum.Size = New System.Drawing.Size(100, 20)
        Me.txtInterestPerAnnum.Name = "txtInterestPerAnnum"
        Me.txtInterestPerAnnum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.Label6.Location = New System.Drawing.Point(260, 138)
        Me.Label6.Size = New System.Drawing.Size(130, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Minimum balance"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMinimumBalanceToCompute
        '
        Me.GroupBox1.Controls.Add(Me.txtMinimumBalanceToCompute)
        Me.txtMinimumBalanceToCompute.Location = New System.Drawing.Point(395, 138)
        Me.txtMinimumBalanceToCompute.Size = New System.Drawing.Size(100, 20)
        Me.txtMinimumBalanceToCompute.Name = "txtMinimumBalanceToCompute"
        Me.txtMinimumBalanceToCompute.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TableLayoutPanel1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(150, 165)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(400, 27)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        '
        'rbAverageDailyBalance
        '
        Me.TableLayoutPanel1.Controls.Add(Me.rbAverageDailyBalance, 0, 0)
        Me.rbAverageDailyBalance.Name = "rbAverageDailyBalance"
        Me.rbAverageDailyBalance.Text = "Average daily balance"
        Me.rbAverageDailyBalance.AutoSize = True
        Me.rbAverageDailyBalance.Checked = True
        '
        'rbLowestBalance
        '
        Me.TableLayoutPanel1.Controls.Add(Me.rbLowestBalance, 1, 0)
        Me.rbLowestBalance.Name = "rbLowestBalance"
        Me.rbLowestBalance.Text = "Lowest balance"
        Me.rbLowestBalance.AutoSize = True
        '
        'Label10
        '
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.Label10.Location = New System.Drawing.Point(6, 196)
        Me.Label10.Size = New System.Drawing.Size(140, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Order by"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel2
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel2)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(150, 194)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(230, 27)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        '
        'RadioButtonCode
        '
        Me.TableLayoutPanel2.Controls.Add(Me.RadioButtonCode, 0, 0)
        Me.RadioButtonCode.Name = "RadioButtonCode"
        Me.RadioButtonCode.Text = "Client code"
        Me.RadioButtonCode.AutoSize = True
        Me.RadioButtonCode.Checked = True
        '
        'RadioButtonName
        '
        Me.TableLayoutPanel2.Controls.Add(Me.RadioButtonName, 1, 0)
        Me.RadioButtonName.Name = "RadioButtonName"
        Me.RadioButtonName.Text = "Name"
        Me.RadioButtonName.AutoSize = True
        '
        'chkComputeDormant
        '
        Me.GroupBox1.Controls.Add(Me.chkComputeDormant)
        Me.chkComputeDormant.Location = New System.Drawing.Point(390, 196)
        Me.chkComputeDormant.Size = New System.Drawing.Size(160, 23)
        Me.chkComputeDormant.Name = "chkComputeDormant"
        Me.chkComputeDormant.Text = "Compute dormant"
        Me.chkComputeDormant.AutoSize = True
        '
        'btnProcess
        '
        Me.GroupBox1.Controls.Add(Me.btnProcess)
        Me.btnProcess.Location = New System.Drawing.Point(150, 227)
        Me.btnProcess.Size = New System.Drawing.Size(120, 28)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Text = "Process"
        Me.btnProcess.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.Controls.Add(Me.GroupBox2)
        Me.GroupBox2.Location = New System.Drawing.Point(580, 8)
        Me.GroupBox2.Size = New System.Drawing.Size(500, 262)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Text = "Posting"
        '
        'Label8
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.Label8.Location = New System.Drawing.Point(6, 22)
        Me.Label8.Size = New System.Drawing.Size(120, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Posting date"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtPostingDate
        '
        Me.GroupBox2.Controls.Add(Me.dtPostingDate)
        Me.dtPostingDate.Location = New System.Drawing.Point(130, 22)
        Me.dtPostingDate.Size = New System.Drawing.Size(180, 20)
        Me.dtPostingDate.Name = "dtPostingDate"
        Me.dtPostingDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtPostingDate.CustomFormat = "MMM dd, yyyy"
        '
        'Label9
        '
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.Label9.Location = New System.Drawing.Point(6, 51)
        Me.Label9.Size = New System.Drawing.Size(120, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Document"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDocNumber
        '
        Me.GroupBox2.Controls.Add(Me.lblDocNumber)
        Me.lblDocNumber.Location = New System.Drawing.Point(130, 51)
        Me.lblDocNumber.Size = New System.Drawing.Size(180, 23)
        Me.lblDocNumber.Name = "lblDocNumber"
        Me.lblDocNumber.Text = ""
        Me.lblDocNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDocNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSelectDocument
        '
        Me.GroupBox2.Controls.Add(Me.btnSelectDocument)
        Me.btnSelectDocument.Location = New System.Drawing.Point(315, 50)
        Me.btnSelectDocument.Size = New System.Drawing.Size(80, 25)
        Me.btnSelectDocument.Name = "btnSelectDocument"
        Me.btnSelectDocument.Text = "Select"
        Me.btnSelectDocument.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.Label13.Location = New System.Drawing.Point(6, 80)
        Me.Label13.Size = New System.Drawing.Size(120, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Interest expense"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboInterestExpense
        '
        Me.GroupBox2.Controls.Add(Me.cboInterestExpense)
        Me.cboInterestExpense.Location = New System.Drawing.Point(130, 80)
        Me.cboInterestExpense.Size = New System.Drawing.Size(290, 21)
        Me.cboInterestExpense.Name = "cboInterestExpense"
        Me.cboInterestExpense.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'ButtonRecipientMember
        '
        Me.GroupBox2.Controls.Add(Me.ButtonRecipientMember)
        Me.ButtonRecipientMember.Location = New System.Drawing.Point(6, 109)
        Me.ButtonRecipientMember.Size = New System.Drawing.Size(120, 25)
        Me.ButtonRecipientMember.Name = "ButtonRecipientMember"
        Me.ButtonRecipientMember.Text = "Recipient"
        Me.ButtonRecipientMember.UseVisualStyleBackColor = True
        '
        'TextBoxRecipientMember
        '
        Me.GroupBox2.Controls.Add(Me.TextBoxRecipientMember)
        Me.TextBoxRecipientMember.Location = New System.Drawing.Point(130, 109)
        Me.TextBoxRecipientMember.Size = New System.Drawing.Size(290, 20)
        Me.TextBoxRecipientMember.Name = "TextBoxRecipientMember"
        Me.TextBoxRecipientMember.ReadOnly = True
        '
        'TextBoxAmountWithdraw
        '
        Me.GroupBox2.Controls.Add(Me.TextBoxAmountWithdraw)
        Me.TextBoxAmountWithdraw.Location = New System.Drawing.Point(130, 138)
        Me.TextBoxAmountWithdraw.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxAmountWithdraw.Name = "TextBoxAmountWithdraw"
        Me.TextBoxAmountWithdraw.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox1
        '
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.TextBox1.Location = New System.Drawing.Point(260, 138)
        Me.TextBox1.Size = New System.Drawing.Size(120, 20)
        Me.TextBox1.Name = "TextBox1"
        '
        'CheckBoxDamayanOnly
        '
        Me.GroupBox2.Controls.Add(Me.CheckBoxDamayanOnly)
        Me.CheckBoxDamayanOnly.Location = New System.Drawing.Point(6, 167)
        Me.CheckBoxDamayanOnly.Size = New System.Drawing.Size(150, 23)
        Me.CheckBoxDamayanOnly.Name = "CheckBoxDamayanOnly"
        Me.CheckBoxDamayanOnly.Text = "Damayan members only"
        Me.CheckBoxDamayanOnly.AutoSize = True
        '
        'btnPostInterest
        '
        Me.GroupBox2.Controls.Add(Me.btnPostInterest)
        Me.btnPostInterest.Location = New System.Drawing.Point(130, 227)
        Me.btnPostInterest.Size = New System.Drawing.Size(120, 28)
        Me.btnPostInterest.Name = "btnPostInterest"
        Me.btnPostInterest.Text = "Post Interest"
        Me.btnPostInterest.UseVisualStyleBackColor = True
        '
        'dgvData
        '
        Me.Controls.Add(Me.dgvData)
        Me.dgvData.Location = New System.Drawing.Point(12, 278)
        Me.dgvData.Size = New System.Drawing.Size(1068, 290)
        Me.dgvData.Name = "dgvData"
        Me.dgvData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        Me.dgvData.ReadOnly = True
        Me.dgvData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Label16
        '
        Me.Controls.Add(Me.Label16)
        Me.Label16.Location = New System.Drawing.Point(12, 576)
        Me.Label16.Size = New System.Drawing.Size(95, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Items"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'lblNumberItems
        '
        Me.Controls.Add(Me.lblNumberItems)
        Me.lblNumberItems.Location = New System.Drawing.Point(109, 576)
        Me.lblNumberItems.Size = New System.Drawing.Size(80, 22)
        Me.lblNumberItems.Name = "lblNumberItems"
        Me.lblNumberItems.Text = "0"
        Me.lblNumberItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNumberItems.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNumberItems.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'Label1
        '
        Me.Controls.Add(Me.Label1)
        Me.Label1.Location = New System.Drawing.Point(192, 576)
        Me.Label1.Size = New System.Drawing.Size(95, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Total balance"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'lblTotalSavingsCurrentBalance
        '
        Me.Controls.Add(Me.lblTotalSavingsCurrentBalance)
        Me.lblTotalSavingsCurrentBalance.Location = New System.Drawing.Point(289, 576)
        Me.lblTotalSavingsCurrentBalance.Size = New System.Drawing.Size(80, 22)
        Me.lblTotalSavingsCurrentBalance.Name = "lblTotalSavingsCurrentBalance"
        Me.lblTotalSavingsCurrentBalance.Text = "0"
        Me.lblTotalSavingsCurrentBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalSavingsCurrentBalance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalSavingsCurrentBalance.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'Label3
        '
        Me.Controls.Add(Me.Label3)
        Me.Label3.Location = New System.Drawing.Point(372, 576)
        Me.Label3.Size = New System.Drawing.Size(95, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Total average"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'lblTotalAverage
        '
        Me.Controls.Add(Me.lblTotalAverage)
        Me.lblTotalAverage.Location = New System.Drawing.Point(469, 576)
        Me.lblTotalAverage.Size = New System.Drawing.Size(80, 22)
        Me.lblTotalAverage.Name = "lblTotalAverage"
        Me.lblTotalAverage.Text = "0"
        Me.lblTotalAverage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalAverage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalAverage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'Label4
        '
        Me.Controls.Add(Me.Label4)
        Me.Label4.Location = New System.Drawing.Point(552, 576)
        Me.Label4.Size = New System.Drawing.Size(95, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Interest (average)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'lblTotalInterestAverage
        '
        Me.Controls.Add(Me.lblTotalInterestAverage)
        Me.lblTotalInterestAverage.Location = New System.Drawing.Point(649, 576)
        Me.lblTotalInterestAverage.Size = New System.Drawing.Size(80, 22)
        Me.lblTotalInterestAverage.Name = "lblTotalInterestAverage"
        Me.lblTotalInterestAverage.Text = "0"
        Me.lblTotalInterestAverage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalInterestAverage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalInterestAverage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'Label11
        '
        Me.Controls.Add(Me.Label11)
        Me.Label11.Location = New System.Drawing.Point(732, 576)
        Me.Label11.Size = New System.Drawing.Size(95, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Total lowest"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'lblTotalLowest
        '
        Me.Controls.Add(Me.lblTotalLowest)
        Me.lblTotalLowest.Location = New System.Drawing.Point(829, 576)
        Me.lblTotalLowest.Size = New System.Drawing.Size(80, 22)
        Me.lblTotalLowest.Name = "lblTotalLowest"
        Me.lblTotalLowest.Text = "0"
        Me.lblTotalLowest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalLowest.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalLowest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'Label15
        '
        Me.Controls.Add(Me.Label15)
        Me.Label15.Location = New System.Drawing.Point(912, 576)
        Me.Label15.Size = New System.Drawing.Size(95, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Interest (lowest)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'lblTotalLowestInterest
        '
        Me.Controls.Add(Me.lblTotalLowestInterest)
        Me.lblTotalLowestInterest.Location = New System.Drawing.Point(1009, 576)
        Me.lblTotalLowestInterest.Size = New System.Drawing.Size(80, 22)
        Me.lblTotalLowestInterest.Name = "lblTotalLowestInterest"
        Me.lblTotalLowestInterest.Text = "0"
        Me.lblTotalLowestInterest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotalLowestInterest.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalLowestInterest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'Label17
        '
        Me.Controls.Add(Me.Label17)
        Me.Label17.Location = New System.Drawing.Point(12, 602)
        Me.Label17.Size = New System.Drawing.Size(95, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "ADB items"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'lblADBItems
        '
        Me.Controls.Add(Me.lblADBItems)
        Me.lblADBItems.Location = New System.Drawing.Point(109, 602)
        Me.lblADBItems.Size = New System.Drawing.Size(80, 22)
        Me.lblADBItems.Name = "lblADBItems"
        Me.lblADBItems.Text = "0"
        Me.lblADBItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblADBItems.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblADBItems.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'Label18
        '
        Me.Controls.Add(Me.Label18)
        Me.Label18.Location = New System.Drawing.Point(192, 602)
        Me.Label18.Size = New System.Drawing.Size(95, 22)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Lowest items"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'lblLowestItems
        '
        Me.Controls.Add(Me.lblLowestItems)
        Me.lblLowestItems.Location = New System.Drawing.Point(289, 602)
        Me.lblLowestItems.Size = New System.Drawing.Size(80, 22)
        Me.lblLowestItems.Name = "lblLowestItems"
        Me.lblLowestItems.Text = "0"
        Me.lblLowestItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLowestItems.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLowestItems.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'lblDormantItems
        '
        Me.Controls.Add(Me.lblDormantItems)
        Me.lblDormantItems.Location = New System.Drawing.Point(469, 602)
        Me.lblDormantItems.Size = New System.Drawing.Size(80, 22)
        Me.lblDormantItems.Name = "lblDormantItems"
        Me.lblDormantItems.Text = "0"
        Me.lblDormantItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDormantItems.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDormantItems.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'ProgressBar1
        '
        Me.Controls.Add(Me.ProgressBar1)
        Me.ProgressBar1.Location = New System.Drawing.Point(560, 602)
        Me.ProgressBar1.Size = New System.Drawing.Size(300, 22)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        '
        'lblProgress
        '
        Me.Controls.Add(Me.lblProgress)
        Me.lblProgress.Location = New System.Drawing.Point(865, 602)
        Me.lblProgress.Size = New System.Drawing.Size(60, 22)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Text = ""
        Me.lblProgress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblProgress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProgress.BorderStyle = System.Windows.Forms.BorderStyle.None
        '
        'lblMode
        '
        Me.Controls.Add(Me.lblMode)
        Me.lblMode.Location = New System.Drawing.Point(12, 630)
        Me.lblMode.Size = New System.Drawing.Size(400, 22)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Text = ""
        Me.lblMode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMode.Visible = False
        '
        'btnPrint
        '
        Me.Controls.Add(Me.btnPrint)
        Me.btnPrint.Location = New System.Drawing.Point(880, 628)
        Me.btnPrint.Size = New System.Drawing.Size(95, 28)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'btnDone
        '
        Me.Controls.Add(Me.btnDone)
        Me.btnDone.Location = New System.Drawing.Point(985, 628)
        Me.btnDone.Size = New System.Drawing.Size(95, 28)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = True
        Me.btnDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'frmAdjustmentGenerator2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1092, 662)
        Me.Name = "frmAdjustmentGenerator2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Adjustment Generator 2"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
