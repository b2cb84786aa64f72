Partial Class frmImportToTransaction2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportToTransaction2))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.ButtonImportCollection = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ButtonAccountSetup = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.RadioButtonLastName = New System.Windows.Forms.RadioButton()
        Me.RadioButtonFirstName = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ButtonColumnInterface = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboAccountRegister = New System.Windows.Forms.ComboBox()
        Me.cboInterestExpense = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBoxCopyCodeToEmpNum = New System.Windows.Forms.CheckBox()
        Me.CheckBoxCreateAccount = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dtPostingDate = New System.Windows.Forms.DateTimePicker()
        Me.btnSelectDocument = New System.Windows.Forms.Button()
        Me.lblDocNumber = New System.Windows.Forms.Label()
        Me.btnPostInterest = New System.Windows.Forms.Button()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.CheckBoxNotFoundOnly = New System.Windows.Forms.CheckBox()
        Me.ComboBoxMultiAccountEntry = New System.Windows.Forms.ComboBox()
        Me.ComboBoxTotalAmountEntry = New System.Windows.Forms.ComboBox()
        Me.CheckBoxRequireAccountReference = New System.Windows.Forms.CheckBox()
        Me.ComboBoxDocType = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageImportedClients = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewClientUnique = New System.Windows.Forms.DataGridView()
        Me.client_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account_name1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.reference = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.not_found = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idaccount_register = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idclient = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingNavigatorClientUnique = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabPageNewClients = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxSearch = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DataGridViewNotFound = New System.Windows.Forms.DataGridView()
        Me.client_code_notfound = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account_name_notfound = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.first_name_notfound = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.middle_name_notfound = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.employee_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingNavigatorNotFound = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem1 = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem1 = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabPageNewUpdates = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridViewNewUpdates = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account_name_newupdates = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingNavigatorNewUpdates = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem2 = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem2 = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem2 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextBoxTotalAmount = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageImportedClients.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.DataGridViewClientUnique, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigatorClientUnique, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorClientUnique.SuspendLayout()
        Me.TabPageNewClients.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.DataGridViewNotFound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigatorNotFound, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorNotFound.SuspendLayout()
        Me.TabPageNewUpdates.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.DataGridViewNewUpdates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigatorNewUpdates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorNewUpdates.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(784, 561)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.DimGray
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(784, 25)
        Me.LabelTitle.TabIndex = 2
        Me.LabelTitle.Text = "Import to Transaction 2"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 8
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 74.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 13.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ProgressBar1, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelStatus, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonImportCollection, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonAccountSetup, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 6, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 4, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonColumnInterface, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cboAccountRegister, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cboInterestExpense, 3, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBoxCopyCodeToEmpNum, 3, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBoxCreateAccount, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.dtPostingDate, 3, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.btnSelectDocument, 3, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDocNumber, 3, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.btnPostInterest, 3, 9)
        Me.TableLayoutPanel2.Controls.Add(Me.lblMode, 4, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBoxNotFoundOnly, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBoxMultiAccountEntry, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBoxTotalAmountEntry, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBoxRequireAccountReference, 4, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBoxDocType, 1, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxTotalAmount, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 233)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 10
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(778, 325)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(25, 29)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(160, 12)
        Me.ProgressBar1.TabIndex = 40
        '
        'LabelStatus
        '
        Me.LabelStatus.AutoSize = True
        Me.LabelStatus.Location = New System.Drawing.Point(25, 0)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(48, 13)
        Me.LabelStatus.TabIndex = 41
        Me.LabelStatus.Text = "Progress"
        '
        'ButtonImportCollection
        '
        Me.ButtonImportCollection.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ButtonImportCollection.Location = New System.Drawing.Point(459, 29)
        Me.ButtonImportCollection.Name = "ButtonImportCollection"
        Me.ButtonImportCollection.Size = New System.Drawing.Size(139, 35)
        Me.ButtonImportCollection.TabIndex = 39
        Me.ButtonImportCollection.TabStop = False
        Me.ButtonImportCollection.Text = "Import data"
        Me.ButtonImportCollection.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(459, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "Steps:"
        '
        'ButtonAccountSetup
        '
        Me.ButtonAccountSetup.Location = New System.Drawing.Point(25, 70)
        Me.ButtonAccountSetup.Name = "ButtonAccountSetup"
        Me.ButtonAccountSetup.Size = New System.Drawing.Size(150, 35)
        Me.ButtonAccountSetup.TabIndex = 50
        Me.ButtonAccountSetup.Text = "Account Setup"
        Me.ButtonAccountSetup.UseVisualStyleBackColor = True
        Me.ButtonAccountSetup.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(680, 165)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 35)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.RadioButtonLastName, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.RadioButtonFirstName, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(459, 165)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(202, 36)
        Me.TableLayoutPanel3.TabIndex = 47
        Me.TableLayoutPanel3.Visible = False
        '
        'RadioButtonLastName
        '
        Me.RadioButtonLastName.AutoSize = True
        Me.RadioButtonLastName.Checked = True
        Me.RadioButtonLastName.Location = New System.Drawing.Point(3, 16)
        Me.RadioButtonLastName.Name = "RadioButtonLastName"
        Me.RadioButtonLastName.Size = New System.Drawing.Size(95, 17)
        Me.RadioButtonLastName.TabIndex = 0
        Me.RadioButtonLastName.TabStop = True
        Me.RadioButtonLastName.Text = "Last Name first"
        Me.RadioButtonLastName.UseVisualStyleBackColor = True
        '
        'RadioButtonFirstName
        '
        Me.RadioButtonFirstName.AutoSize = True
        Me.RadioButtonFirstName.Location = New System.Drawing.Point(104, 16)
        Me.RadioButtonFirstName.Name = "RadioButtonFirstName"
        Me.RadioButtonFirstName.Size = New System.Drawing.Size(94, 17)
        Me.RadioButtonFirstName.TabIndex = 1
        Me.RadioButtonFirstName.Text = "First Name first"
        Me.RadioButtonFirstName.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Account Name"
        '
        'ButtonColumnInterface
        '
        Me.ButtonColumnInterface.Location = New System.Drawing.Point(265, 29)
        Me.ButtonColumnInterface.Name = "ButtonColumnInterface"
        Me.ButtonColumnInterface.Size = New System.Drawing.Size(155, 35)
        Me.ButtonColumnInterface.TabIndex = 42
        Me.ButtonColumnInterface.Text = "Column Interface"
        Me.ButtonColumnInterface.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(265, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 13)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Parameters:"
        '
        'cboAccountRegister
        '
        Me.cboAccountRegister.BackColor = System.Drawing.Color.White
        Me.cboAccountRegister.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAccountRegister.FormattingEnabled = True
        Me.cboAccountRegister.Location = New System.Drawing.Point(265, 111)
        Me.cboAccountRegister.Name = "cboAccountRegister"
        Me.cboAccountRegister.Size = New System.Drawing.Size(188, 21)
        Me.cboAccountRegister.TabIndex = 349
        '
        'cboInterestExpense
        '
        Me.cboInterestExpense.BackColor = System.Drawing.Color.White
        Me.cboInterestExpense.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInterestExpense.FormattingEnabled = True
        Me.cboInterestExpense.Location = New System.Drawing.Point(265, 138)
        Me.cboInterestExpense.Name = "cboInterestExpense"
        Me.cboInterestExpense.Size = New System.Drawing.Size(188, 21)
        Me.cboInterestExpense.TabIndex = 372
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label1.Location = New System.Drawing.Point(129, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 27)
        Me.Label1.TabIndex = 373
        Me.Label1.Text = "Multi-Entry"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label2.Location = New System.Drawing.Point(88, 135)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 27)
        Me.Label2.TabIndex = 374
        Me.Label2.Text = "Total Amount Entry"
        '
        'CheckBoxCopyCodeToEmpNum
        '
        Me.CheckBoxCopyCodeToEmpNum.AutoSize = True
        Me.CheckBoxCopyCodeToEmpNum.Checked = True
        Me.CheckBoxCopyCodeToEmpNum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxCopyCodeToEmpNum.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBoxCopyCodeToEmpNum.Location = New System.Drawing.Point(265, 165)
        Me.CheckBoxCopyCodeToEmpNum.Name = "CheckBoxCopyCodeToEmpNum"
        Me.CheckBoxCopyCodeToEmpNum.Size = New System.Drawing.Size(152, 17)
        Me.CheckBoxCopyCodeToEmpNum.TabIndex = 45
        Me.CheckBoxCopyCodeToEmpNum.Text = "Copy Code to Emp Number"
        Me.CheckBoxCopyCodeToEmpNum.UseVisualStyleBackColor = True
        Me.CheckBoxCopyCodeToEmpNum.Visible = False
        '
        'CheckBoxCreateAccount
        '
        Me.CheckBoxCreateAccount.AutoSize = True
        Me.CheckBoxCreateAccount.Checked = True
        Me.CheckBoxCreateAccount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxCreateAccount.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBoxCreateAccount.Location = New System.Drawing.Point(25, 165)
        Me.CheckBoxCreateAccount.Name = "CheckBoxCreateAccount"
        Me.CheckBoxCreateAccount.Size = New System.Drawing.Size(98, 17)
        Me.CheckBoxCreateAccount.TabIndex = 51
        Me.CheckBoxCreateAccount.Text = "Create Account"
        Me.CheckBoxCreateAccount.UseVisualStyleBackColor = True
        Me.CheckBoxCreateAccount.Visible = False
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(22, 232)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(117, 33)
        Me.Label9.TabIndex = 376
        Me.Label9.Text = "Document Number"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dtPostingDate
        '
        Me.dtPostingDate.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtPostingDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtPostingDate.Location = New System.Drawing.Point(265, 207)
        Me.dtPostingDate.Name = "dtPostingDate"
        Me.dtPostingDate.Size = New System.Drawing.Size(117, 22)
        Me.dtPostingDate.TabIndex = 321
        '
        'btnSelectDocument
        '
        Me.btnSelectDocument.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectDocument.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnSelectDocument.FlatAppearance.BorderSize = 2
        Me.btnSelectDocument.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.btnSelectDocument.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSelectDocument.Location = New System.Drawing.Point(265, 235)
        Me.btnSelectDocument.Name = "btnSelectDocument"
        Me.btnSelectDocument.Size = New System.Drawing.Size(117, 27)
        Me.btnSelectDocument.TabIndex = 369
        Me.btnSelectDocument.Text = "Select Document"
        Me.btnSelectDocument.UseVisualStyleBackColor = False
        '
        'lblDocNumber
        '
        Me.lblDocNumber.BackColor = System.Drawing.Color.White
        Me.lblDocNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDocNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDocNumber.Location = New System.Drawing.Point(265, 265)
        Me.lblDocNumber.Name = "lblDocNumber"
        Me.lblDocNumber.Padding = New System.Windows.Forms.Padding(3)
        Me.lblDocNumber.Size = New System.Drawing.Size(117, 20)
        Me.lblDocNumber.TabIndex = 370
        Me.lblDocNumber.Text = "0"
        Me.lblDocNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPostInterest
        '
        Me.btnPostInterest.BackColor = System.Drawing.SystemColors.Control
        Me.btnPostInterest.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnPostInterest.FlatAppearance.BorderSize = 2
        Me.btnPostInterest.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.btnPostInterest.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPostInterest.Location = New System.Drawing.Point(265, 295)
        Me.btnPostInterest.Name = "btnPostInterest"
        Me.btnPostInterest.Size = New System.Drawing.Size(117, 27)
        Me.btnPostInterest.TabIndex = 368
        Me.btnPostInterest.Text = "Post"
        Me.btnPostInterest.UseVisualStyleBackColor = False
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.ForeColor = System.Drawing.Color.Green
        Me.lblMode.Location = New System.Drawing.Point(459, 265)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(45, 13)
        Me.lblMode.TabIndex = 371
        Me.lblMode.Text = "Savings"
        Me.lblMode.Visible = False
        '
        'CheckBoxNotFoundOnly
        '
        Me.CheckBoxNotFoundOnly.AutoSize = True
        Me.CheckBoxNotFoundOnly.Location = New System.Drawing.Point(459, 111)
        Me.CheckBoxNotFoundOnly.Name = "CheckBoxNotFoundOnly"
        Me.CheckBoxNotFoundOnly.Size = New System.Drawing.Size(130, 17)
        Me.CheckBoxNotFoundOnly.TabIndex = 377
        Me.CheckBoxNotFoundOnly.Text = "Show Not Found Only"
        Me.CheckBoxNotFoundOnly.UseVisualStyleBackColor = True
        '
        'ComboBoxMultiAccountEntry
        '
        Me.ComboBoxMultiAccountEntry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMultiAccountEntry.FormattingEnabled = True
        Me.ComboBoxMultiAccountEntry.Items.AddRange(New Object() {"DEBIT", "CREDIT"})
        Me.ComboBoxMultiAccountEntry.Location = New System.Drawing.Point(191, 111)
        Me.ComboBoxMultiAccountEntry.Name = "ComboBoxMultiAccountEntry"
        Me.ComboBoxMultiAccountEntry.Size = New System.Drawing.Size(68, 21)
        Me.ComboBoxMultiAccountEntry.TabIndex = 378
        '
        'ComboBoxTotalAmountEntry
        '
        Me.ComboBoxTotalAmountEntry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTotalAmountEntry.FormattingEnabled = True
        Me.ComboBoxTotalAmountEntry.Items.AddRange(New Object() {"DEBIT", "CREDIT"})
        Me.ComboBoxTotalAmountEntry.Location = New System.Drawing.Point(191, 138)
        Me.ComboBoxTotalAmountEntry.Name = "ComboBoxTotalAmountEntry"
        Me.ComboBoxTotalAmountEntry.Size = New System.Drawing.Size(68, 21)
        Me.ComboBoxTotalAmountEntry.TabIndex = 379
        '
        'CheckBoxRequireAccountReference
        '
        Me.CheckBoxRequireAccountReference.AutoSize = True
        Me.CheckBoxRequireAccountReference.Checked = True
        Me.CheckBoxRequireAccountReference.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxRequireAccountReference.Location = New System.Drawing.Point(459, 138)
        Me.CheckBoxRequireAccountReference.Name = "CheckBoxRequireAccountReference"
        Me.CheckBoxRequireAccountReference.Size = New System.Drawing.Size(165, 17)
        Me.CheckBoxRequireAccountReference.TabIndex = 380
        Me.CheckBoxRequireAccountReference.Text = "Required Account Reference"
        Me.CheckBoxRequireAccountReference.UseVisualStyleBackColor = True
        '
        'ComboBoxDocType
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.ComboBoxDocType, 2)
        Me.ComboBoxDocType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDocType.FormattingEnabled = True
        Me.ComboBoxDocType.Location = New System.Drawing.Point(25, 268)
        Me.ComboBoxDocType.Name = "ComboBoxDocType"
        Me.ComboBoxDocType.Size = New System.Drawing.Size(234, 21)
        Me.ComboBoxDocType.TabIndex = 381
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(191, 204)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 28)
        Me.Label8.TabIndex = 375
        Me.Label8.Text = "Posting Date"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageImportedClients)
        Me.TabControl1.Controls.Add(Me.TabPageNewClients)
        Me.TabControl1.Controls.Add(Me.TabPageNewUpdates)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(778, 185)
        Me.TabControl1.TabIndex = 14
        '
        'TabPageImportedClients
        '
        Me.TabPageImportedClients.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPageImportedClients.Location = New System.Drawing.Point(4, 22)
        Me.TabPageImportedClients.Name = "TabPageImportedClients"
        Me.TabPageImportedClients.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageImportedClients.Size = New System.Drawing.Size(770, 159)
        Me.TabPageImportedClients.TabIndex = 0
        Me.TabPageImportedClients.Text = "Imported Clients"
        Me.TabPageImportedClients.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.DataGridViewClientUnique, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.BindingNavigatorClientUnique, 0, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(764, 153)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'DataGridViewClientUnique
        '
        Me.DataGridViewClientUnique.AllowUserToAddRows = False
        Me.DataGridViewClientUnique.AllowUserToDeleteRows = False
        Me.DataGridViewClientUnique.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewClientUnique.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.client_code, Me.account_name1, Me.amount, Me.reference, Me.not_found, Me.idaccount_register, Me.idclient})
        Me.DataGridViewClientUnique.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewClientUnique.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewClientUnique.Name = "DataGridViewClientUnique"
        Me.DataGridViewClientUnique.ReadOnly = True
        Me.DataGridViewClientUnique.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewClientUnique.Size = New System.Drawing.Size(758, 122)
        Me.DataGridViewClientUnique.TabIndex = 4
        '
        'client_code
        '
        Me.client_code.DataPropertyName = "client_code"
        Me.client_code.HeaderText = "Client Code"
        Me.client_code.Name = "client_code"
        Me.client_code.ReadOnly = True
        '
        'account_name1
        '
        Me.account_name1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.account_name1.DataPropertyName = "account_name"
        Me.account_name1.HeaderText = "Name"
        Me.account_name1.Name = "account_name1"
        Me.account_name1.ReadOnly = True
        '
        'amount
        '
        Me.amount.DataPropertyName = "amount"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "n2"
        Me.amount.DefaultCellStyle = DataGridViewCellStyle1
        Me.amount.HeaderText = "Amount"
        Me.amount.Name = "amount"
        Me.amount.ReadOnly = True
        '
        'reference
        '
        Me.reference.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.reference.DataPropertyName = "reference"
        Me.reference.HeaderText = "Reference"
        Me.reference.Name = "reference"
        Me.reference.ReadOnly = True
        '
        'not_found
        '
        Me.not_found.DataPropertyName = "not_found"
        Me.not_found.HeaderText = "Not Found"
        Me.not_found.Name = "not_found"
        Me.not_found.ReadOnly = True
        Me.not_found.Width = 200
        '
        'idaccount_register
        '
        Me.idaccount_register.DataPropertyName = "idaccount_register"
        Me.idaccount_register.HeaderText = "idaccount_register"
        Me.idaccount_register.Name = "idaccount_register"
        Me.idaccount_register.ReadOnly = True
        Me.idaccount_register.Visible = False
        '
        'idclient
        '
        Me.idclient.DataPropertyName = "idclient"
        Me.idclient.HeaderText = "idclient"
        Me.idclient.Name = "idclient"
        Me.idclient.ReadOnly = True
        Me.idclient.Visible = False
        '
        'BindingNavigatorClientUnique
        '
        Me.BindingNavigatorClientUnique.AddNewItem = Nothing
        Me.BindingNavigatorClientUnique.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigatorClientUnique.DeleteItem = Nothing
        Me.BindingNavigatorClientUnique.Dock = System.Windows.Forms.DockStyle.None
        Me.BindingNavigatorClientUnique.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2})
        Me.BindingNavigatorClientUnique.Location = New System.Drawing.Point(0, 128)
        Me.BindingNavigatorClientUnique.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigatorClientUnique.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigatorClientUnique.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigatorClientUnique.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigatorClientUnique.Name = "BindingNavigatorClientUnique"
        Me.BindingNavigatorClientUnique.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigatorClientUnique.Size = New System.Drawing.Size(209, 25)
        Me.BindingNavigatorClientUnique.TabIndex = 5
        Me.BindingNavigatorClientUnique.Text = "BindingNavigator1"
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
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'TabPageNewClients
        '
        Me.TabPageNewClients.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPageNewClients.Location = New System.Drawing.Point(4, 22)
        Me.TabPageNewClients.Name = "TabPageNewClients"
        Me.TabPageNewClients.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageNewClients.Size = New System.Drawing.Size(770, 165)
        Me.TabPageNewClients.TabIndex = 1
        Me.TabPageNewClients.Text = "New Clients"
        Me.TabPageNewClients.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel4, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.DataGridViewNotFound, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.BindingNavigatorNotFound, 0, 2)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 3
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(764, 159)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.16279!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 73.83721!))
        Me.TableLayoutPanel4.Controls.Add(Me.TextBoxSearch, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(287, 26)
        Me.TableLayoutPanel4.TabIndex = 13
        '
        'TextBoxSearch
        '
        Me.TextBoxSearch.Location = New System.Drawing.Point(78, 3)
        Me.TextBoxSearch.Name = "TextBoxSearch"
        Me.TextBoxSearch.Size = New System.Drawing.Size(206, 20)
        Me.TextBoxSearch.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Search"
        '
        'DataGridViewNotFound
        '
        Me.DataGridViewNotFound.AllowUserToAddRows = False
        Me.DataGridViewNotFound.AllowUserToDeleteRows = False
        Me.DataGridViewNotFound.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewNotFound.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.client_code_notfound, Me.account_name_notfound, Me.first_name_notfound, Me.middle_name_notfound, Me.account_name, Me.employee_id})
        Me.DataGridViewNotFound.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewNotFound.Location = New System.Drawing.Point(3, 35)
        Me.DataGridViewNotFound.Name = "DataGridViewNotFound"
        Me.DataGridViewNotFound.ReadOnly = True
        Me.DataGridViewNotFound.Size = New System.Drawing.Size(758, 96)
        Me.DataGridViewNotFound.TabIndex = 6
        '
        'client_code_notfound
        '
        Me.client_code_notfound.DataPropertyName = "client_code"
        Me.client_code_notfound.HeaderText = "Client Code"
        Me.client_code_notfound.Name = "client_code_notfound"
        Me.client_code_notfound.ReadOnly = True
        '
        'account_name_notfound
        '
        Me.account_name_notfound.DataPropertyName = "last_name"
        Me.account_name_notfound.HeaderText = "Last Name"
        Me.account_name_notfound.Name = "account_name_notfound"
        Me.account_name_notfound.ReadOnly = True
        '
        'first_name_notfound
        '
        Me.first_name_notfound.DataPropertyName = "first_name"
        Me.first_name_notfound.HeaderText = "First Name"
        Me.first_name_notfound.Name = "first_name_notfound"
        Me.first_name_notfound.ReadOnly = True
        '
        'middle_name_notfound
        '
        Me.middle_name_notfound.DataPropertyName = "middle_name"
        Me.middle_name_notfound.HeaderText = "Middle Name"
        Me.middle_name_notfound.Name = "middle_name_notfound"
        Me.middle_name_notfound.ReadOnly = True
        '
        'account_name
        '
        Me.account_name.DataPropertyName = "account_name"
        Me.account_name.HeaderText = "Account Name"
        Me.account_name.Name = "account_name"
        Me.account_name.ReadOnly = True
        '
        'employee_id
        '
        Me.employee_id.DataPropertyName = "employee_id"
        Me.employee_id.HeaderText = "Employee ID"
        Me.employee_id.Name = "employee_id"
        Me.employee_id.ReadOnly = True
        '
        'BindingNavigatorNotFound
        '
        Me.BindingNavigatorNotFound.AddNewItem = Nothing
        Me.BindingNavigatorNotFound.CountItem = Me.BindingNavigatorCountItem1
        Me.BindingNavigatorNotFound.DeleteItem = Nothing
        Me.BindingNavigatorNotFound.Dock = System.Windows.Forms.DockStyle.None
        Me.BindingNavigatorNotFound.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem1, Me.BindingNavigatorMovePreviousItem1, Me.BindingNavigatorSeparator3, Me.BindingNavigatorPositionItem1, Me.BindingNavigatorCountItem1, Me.BindingNavigatorSeparator4, Me.BindingNavigatorMoveNextItem1, Me.BindingNavigatorMoveLastItem1, Me.BindingNavigatorSeparator5})
        Me.BindingNavigatorNotFound.Location = New System.Drawing.Point(0, 134)
        Me.BindingNavigatorNotFound.MoveFirstItem = Me.BindingNavigatorMoveFirstItem1
        Me.BindingNavigatorNotFound.MoveLastItem = Me.BindingNavigatorMoveLastItem1
        Me.BindingNavigatorNotFound.MoveNextItem = Me.BindingNavigatorMoveNextItem1
        Me.BindingNavigatorNotFound.MovePreviousItem = Me.BindingNavigatorMovePreviousItem1
        Me.BindingNavigatorNotFound.Name = "BindingNavigatorNotFound"
        Me.BindingNavigatorNotFound.PositionItem = Me.BindingNavigatorPositionItem1
        Me.BindingNavigatorNotFound.Size = New System.Drawing.Size(209, 25)
        Me.BindingNavigatorNotFound.TabIndex = 7
        Me.BindingNavigatorNotFound.Text = "BindingNavigator2"
        '
        'BindingNavigatorCountItem1
        '
        Me.BindingNavigatorCountItem1.Name = "BindingNavigatorCountItem1"
        Me.BindingNavigatorCountItem1.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem1.Text = "of {0}"
        Me.BindingNavigatorCountItem1.ToolTipText = "Total number of items"
        '
        'BindingNavigatorMoveFirstItem1
        '
        Me.BindingNavigatorMoveFirstItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem1.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem1.Name = "BindingNavigatorMoveFirstItem1"
        Me.BindingNavigatorMoveFirstItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem1.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem1.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem1
        '
        Me.BindingNavigatorMovePreviousItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem1.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem1.Name = "BindingNavigatorMovePreviousItem1"
        Me.BindingNavigatorMovePreviousItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem1.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem1.Text = "Move previous"
        '
        'BindingNavigatorSeparator3
        '
        Me.BindingNavigatorSeparator3.Name = "BindingNavigatorSeparator3"
        Me.BindingNavigatorSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem1
        '
        Me.BindingNavigatorPositionItem1.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem1.AutoSize = False
        Me.BindingNavigatorPositionItem1.Name = "BindingNavigatorPositionItem1"
        Me.BindingNavigatorPositionItem1.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem1.Text = "0"
        Me.BindingNavigatorPositionItem1.ToolTipText = "Current position"
        '
        'BindingNavigatorSeparator4
        '
        Me.BindingNavigatorSeparator4.Name = "BindingNavigatorSeparator4"
        Me.BindingNavigatorSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem1
        '
        Me.BindingNavigatorMoveNextItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem1.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem1.Name = "BindingNavigatorMoveNextItem1"
        Me.BindingNavigatorMoveNextItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem1.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem1.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem1
        '
        Me.BindingNavigatorMoveLastItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem1.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem1.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem1.Name = "BindingNavigatorMoveLastItem1"
        Me.BindingNavigatorMoveLastItem1.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem1.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem1.Text = "Move last"
        '
        'BindingNavigatorSeparator5
        '
        Me.BindingNavigatorSeparator5.Name = "BindingNavigatorSeparator5"
        Me.BindingNavigatorSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'TabPageNewUpdates
        '
        Me.TabPageNewUpdates.Controls.Add(Me.TableLayoutPanel7)
        Me.TabPageNewUpdates.Location = New System.Drawing.Point(4, 22)
        Me.TabPageNewUpdates.Name = "TabPageNewUpdates"
        Me.TabPageNewUpdates.Size = New System.Drawing.Size(770, 165)
        Me.TabPageNewUpdates.TabIndex = 2
        Me.TabPageNewUpdates.Text = "New Updates"
        Me.TabPageNewUpdates.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.DataGridViewNewUpdates, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.BindingNavigatorNewUpdates, 0, 1)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(770, 165)
        Me.TableLayoutPanel7.TabIndex = 0
        '
        'DataGridViewNewUpdates
        '
        Me.DataGridViewNewUpdates.AllowUserToAddRows = False
        Me.DataGridViewNewUpdates.AllowUserToDeleteRows = False
        Me.DataGridViewNewUpdates.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewNewUpdates.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.account_name_newupdates, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18})
        Me.DataGridViewNewUpdates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewNewUpdates.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewNewUpdates.Name = "DataGridViewNewUpdates"
        Me.DataGridViewNewUpdates.ReadOnly = True
        Me.DataGridViewNewUpdates.Size = New System.Drawing.Size(764, 134)
        Me.DataGridViewNewUpdates.TabIndex = 12
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "client_code"
        Me.DataGridViewTextBoxColumn13.HeaderText = "Client Code"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "last_name"
        Me.DataGridViewTextBoxColumn14.HeaderText = "Last Name"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "first_name"
        Me.DataGridViewTextBoxColumn15.HeaderText = "First Name"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "middle_name"
        Me.DataGridViewTextBoxColumn16.HeaderText = "Middle Name"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'account_name_newupdates
        '
        Me.account_name_newupdates.DataPropertyName = "account_name"
        Me.account_name_newupdates.HeaderText = "Account Name"
        Me.account_name_newupdates.Name = "account_name_newupdates"
        Me.account_name_newupdates.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "group_area"
        Me.DataGridViewTextBoxColumn17.HeaderText = "Group"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "rank"
        Me.DataGridViewTextBoxColumn18.HeaderText = "Rank"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'BindingNavigatorNewUpdates
        '
        Me.BindingNavigatorNewUpdates.AddNewItem = Nothing
        Me.BindingNavigatorNewUpdates.CountItem = Me.BindingNavigatorCountItem2
        Me.BindingNavigatorNewUpdates.DeleteItem = Nothing
        Me.BindingNavigatorNewUpdates.Dock = System.Windows.Forms.DockStyle.None
        Me.BindingNavigatorNewUpdates.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem2, Me.BindingNavigatorMovePreviousItem2, Me.BindingNavigatorSeparator6, Me.BindingNavigatorPositionItem2, Me.BindingNavigatorCountItem2, Me.BindingNavigatorSeparator7, Me.BindingNavigatorMoveNextItem2, Me.BindingNavigatorMoveLastItem2, Me.BindingNavigatorSeparator8})
        Me.BindingNavigatorNewUpdates.Location = New System.Drawing.Point(0, 140)
        Me.BindingNavigatorNewUpdates.MoveFirstItem = Me.BindingNavigatorMoveFirstItem2
        Me.BindingNavigatorNewUpdates.MoveLastItem = Me.BindingNavigatorMoveLastItem2
        Me.BindingNavigatorNewUpdates.MoveNextItem = Me.BindingNavigatorMoveNextItem2
        Me.BindingNavigatorNewUpdates.MovePreviousItem = Me.BindingNavigatorMovePreviousItem2
        Me.BindingNavigatorNewUpdates.Name = "BindingNavigatorNewUpdates"
        Me.BindingNavigatorNewUpdates.PositionItem = Me.BindingNavigatorPositionItem2
        Me.BindingNavigatorNewUpdates.Size = New System.Drawing.Size(209, 25)
        Me.BindingNavigatorNewUpdates.TabIndex = 11
        Me.BindingNavigatorNewUpdates.Text = "BindingNavigatorNewUpdates"
        '
        'BindingNavigatorCountItem2
        '
        Me.BindingNavigatorCountItem2.Name = "BindingNavigatorCountItem2"
        Me.BindingNavigatorCountItem2.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem2.Text = "of {0}"
        Me.BindingNavigatorCountItem2.ToolTipText = "Total number of items"
        '
        'BindingNavigatorMoveFirstItem2
        '
        Me.BindingNavigatorMoveFirstItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem2.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem2.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem2.Name = "BindingNavigatorMoveFirstItem2"
        Me.BindingNavigatorMoveFirstItem2.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem2.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem2.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem2
        '
        Me.BindingNavigatorMovePreviousItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem2.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem2.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem2.Name = "BindingNavigatorMovePreviousItem2"
        Me.BindingNavigatorMovePreviousItem2.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem2.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem2.Text = "Move previous"
        '
        'BindingNavigatorSeparator6
        '
        Me.BindingNavigatorSeparator6.Name = "BindingNavigatorSeparator6"
        Me.BindingNavigatorSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem2
        '
        Me.BindingNavigatorPositionItem2.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem2.AutoSize = False
        Me.BindingNavigatorPositionItem2.Name = "BindingNavigatorPositionItem2"
        Me.BindingNavigatorPositionItem2.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem2.Text = "0"
        Me.BindingNavigatorPositionItem2.ToolTipText = "Current position"
        '
        'BindingNavigatorSeparator7
        '
        Me.BindingNavigatorSeparator7.Name = "BindingNavigatorSeparator7"
        Me.BindingNavigatorSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem2
        '
        Me.BindingNavigatorMoveNextItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem2.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem2.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem2.Name = "BindingNavigatorMoveNextItem2"
        Me.BindingNavigatorMoveNextItem2.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem2.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem2.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem2
        '
        Me.BindingNavigatorMoveLastItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem2.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem2.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem2.Name = "BindingNavigatorMoveLastItem2"
        Me.BindingNavigatorMoveLastItem2.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem2.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem2.Text = "Move last"
        '
        'BindingNavigatorSeparator8
        '
        Me.BindingNavigatorSeparator8.Name = "BindingNavigatorSeparator8"
        Me.BindingNavigatorSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "client_code"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Client Code"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "account_name"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "first_name"
        Me.DataGridViewTextBoxColumn3.HeaderText = "First Name"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "middle_name"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Middle Name"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "client_code"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Client Code"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "account_name"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "first_name"
        Me.DataGridViewTextBoxColumn7.HeaderText = "First Name"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "middle_name"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Middle Name"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "account_name"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Account Name"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "employee_id"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Employee ID"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "account_name"
        Me.DataGridViewTextBoxColumn11.HeaderText = "Account Name"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "employee_id"
        Me.DataGridViewTextBoxColumn12.HeaderText = "Employee ID"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'TextBoxTotalAmount
        '
        Me.TextBoxTotalAmount.Location = New System.Drawing.Point(265, 3)
        Me.TextBoxTotalAmount.Name = "TextBoxTotalAmount"
        Me.TextBoxTotalAmount.ReadOnly = True
        Me.TextBoxTotalAmount.Size = New System.Drawing.Size(152, 20)
        Me.TextBoxTotalAmount.TabIndex = 382
        Me.TextBoxTotalAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(191, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 23)
        Me.Label5.TabIndex = 383
        Me.Label5.Text = "Total Amount"
        '
        'frmImportToTransaction2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmImportToTransaction2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Import to Transaction 2"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageImportedClients.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.DataGridViewClientUnique, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorClientUnique, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorClientUnique.ResumeLayout(False)
        Me.BindingNavigatorClientUnique.PerformLayout()
        Me.TabPageNewClients.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.DataGridViewNotFound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorNotFound, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorNotFound.ResumeLayout(False)
        Me.BindingNavigatorNotFound.PerformLayout()
        Me.TabPageNewUpdates.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.DataGridViewNewUpdates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorNewUpdates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorNewUpdates.ResumeLayout(False)
        Me.BindingNavigatorNewUpdates.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
