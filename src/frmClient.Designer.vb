Partial Class frmClient
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClient))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.btnClose = New System.Windows.Forms.Button
        Me.ButtonLastNumber = New System.Windows.Forms.Button
        Me.ButtonSearch = New System.Windows.Forms.Button
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.ButtonAdd = New System.Windows.Forms.Button
        Me.ButtonCreateAccount = New System.Windows.Forms.Button
        Me.ButtonDelete = New System.Windows.Forms.Button
        Me.ButtonClosedAccount = New System.Windows.Forms.Button
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPageGeneral = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelGeneral = New System.Windows.Forms.TableLayoutPanel
        Me.TextBoxClientCode = New System.Windows.Forms.TextBox
        Me.TextBoxAccountName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBoxHeadAccount = New System.Windows.Forms.TextBox
        Me.TextBoxEmployee_Id = New System.Windows.Forms.TextBox
        Me.CheckBoxClosed = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBoxLastName = New System.Windows.Forms.TextBox
        Me.TextBoxFirstName = New System.Windows.Forms.TextBox
        Me.DateTimePickerMembership = New System.Windows.Forms.DateTimePicker
        Me.ComboBoxClient_Category = New System.Windows.Forms.ComboBox
        Me.ComboBoxBranch = New System.Windows.Forms.ComboBox
        Me.ComboBoxRank = New System.Windows.Forms.ComboBox
        Me.ComboBoxCluster = New System.Windows.Forms.ComboBox
        Me.ComboBoxGroup_Area = New System.Windows.Forms.ComboBox
        Me.ButtonType = New System.Windows.Forms.Button
        Me.ComboBoxClientType = New System.Windows.Forms.ComboBox
        Me.ButtonGroup = New System.Windows.Forms.Button
        Me.ButtonCluster = New System.Windows.Forms.Button
        Me.ButtonRank = New System.Windows.Forms.Button
        Me.ButtonBranch = New System.Windows.Forms.Button
        Me.ButtonCategory = New System.Windows.Forms.Button
        Me.ButtonSetHeadAccount = New System.Windows.Forms.Button
        Me.ButtonResetHeadAccount = New System.Windows.Forms.Button
        Me.ButtonCollector = New System.Windows.Forms.Button
        Me.ComboBoxCollector = New System.Windows.Forms.ComboBox
        Me.TextBoxMidName = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.TextBoxTIN = New System.Windows.Forms.TextBox
        Me.TabPagePersonal = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelPersonal = New System.Windows.Forms.TableLayoutPanel
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBoxSpouseName = New System.Windows.Forms.TextBox
        Me.TextBoxEducation = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBoxOccupation = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.DateTimePickerBirthdate = New System.Windows.Forms.DateTimePicker
        Me.Label18 = New System.Windows.Forms.Label
        Me.ComboBoxGender = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.ComboBoxCivilStatus = New System.Windows.Forms.ComboBox
        Me.TabPageAddress = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelAddress = New System.Windows.Forms.TableLayoutPanel
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.TextBoxStreet = New System.Windows.Forms.TextBox
        Me.TextBoxTown = New System.Windows.Forms.TextBox
        Me.TextBoxCity = New System.Windows.Forms.TextBox
        Me.TextBoxCountry = New System.Windows.Forms.TextBox
        Me.TextBoxZipcode = New System.Windows.Forms.TextBox
        Me.TabPageBusiness = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelBusiness = New System.Windows.Forms.TableLayoutPanel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.TextBoxBusinessName = New System.Windows.Forms.TextBox
        Me.TextBoxBusinessType = New System.Windows.Forms.TextBox
        Me.TextBoxBusinessStreet = New System.Windows.Forms.TextBox
        Me.TextBoxBusinessTown = New System.Windows.Forms.TextBox
        Me.TextBoxBusinessCity = New System.Windows.Forms.TextBox
        Me.TextBoxBusinessCountry = New System.Windows.Forms.TextBox
        Me.TextBoxBusinessZipcode = New System.Windows.Forms.TextBox
        Me.TextBoxBusinessTelephone = New System.Windows.Forms.TextBox
        Me.TextBoxBusinessFax = New System.Windows.Forms.TextBox
        Me.TabPageContactNumbers = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelContact = New System.Windows.Forms.TableLayoutPanel
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.TextBoxTelephoneHome = New System.Windows.Forms.TextBox
        Me.TextBoxMobilePhone = New System.Windows.Forms.TextBox
        Me.TextBoxEmail = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.TextBoxIncase_name = New System.Windows.Forms.TextBox
        Me.TextBoxIncase_address = New System.Windows.Forms.TextBox
        Me.TextBoxIncase_telephone = New System.Windows.Forms.TextBox
        Me.TextBoxIncase_relation = New System.Windows.Forms.TextBox
        Me.TabPageBeneficiary = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelBeneficiary = New System.Windows.Forms.TableLayoutPanel
        Me.DataGridViewBeneficiary = New System.Windows.Forms.DataGridView
        Me.BindingNavigatorBeneficiary = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonTrandetDelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonAddBeneficiary = New System.Windows.Forms.ToolStripButton
        Me.TabPageSubscription = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelSubscription = New System.Windows.Forms.TableLayoutPanel
        Me.Label42 = New System.Windows.Forms.Label
        Me.TextBoxIn_good_standing = New System.Windows.Forms.TextBox
        Me.TextBoxSubscribedCapital = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.TextBoxVoting_right = New System.Windows.Forms.TextBox
        Me.TabPageOtherInfo = New System.Windows.Forms.TabPage
        Me.TableLayoutPanelOther = New System.Windows.Forms.TableLayoutPanel
        Me.Label37 = New System.Windows.Forms.Label
        Me.TextBoxAtmNumber = New System.Windows.Forms.TextBox
        Me.TextBoxCreatedby = New System.Windows.Forms.TextBox
        Me.DateTimePickerLastUpdate = New System.Windows.Forms.DateTimePicker
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.DateTimePickerDateClosed = New System.Windows.Forms.DateTimePicker
        Me.DateTimePickerDateChangeStatus = New System.Windows.Forms.DateTimePicker
        Me.TextBoxSSSNumber = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.CheckBoxWithVehicle = New System.Windows.Forms.CheckBox
        Me.CheckBoxExcluded = New System.Windows.Forms.CheckBox
        Me.CheckBoxDamayanMember = New System.Windows.Forms.CheckBox
        Me.CheckBoxHealthCare = New System.Windows.Forms.CheckBox
        Me.TextBoxPasspordID = New System.Windows.Forms.TextBox
        Me.TextBoxPhilHealth = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.TextBoxPagIBIG = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.TextBoxPassword = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.DateTimePickerDateCreated = New System.Windows.Forms.DateTimePicker
        Me.Label38 = New System.Windows.Forms.Label
        Me.TextBoxDriversLicense = New System.Windows.Forms.TextBox
        Me.TextBoxPNP = New System.Windows.Forms.TextBox
        Me.TextBoxPoliceClearance = New System.Windows.Forms.TextBox
        Me.TextBoxPostalID = New System.Windows.Forms.TextBox
        Me.TableLayoutPanelPicture = New System.Windows.Forms.TableLayoutPanel
        Me.PictureBoxClient = New System.Windows.Forms.PictureBox
        Me.ButtonBrowsePicture = New System.Windows.Forms.Button
        Me.PictureBoxSignature = New System.Windows.Forms.PictureBox
        Me.ButtonBrowseSignature = New System.Windows.Forms.Button
        Me.ButtonClearPicture = New System.Windows.Forms.Button
        Me.ButtonClearSignature = New System.Windows.Forms.Button
        Me.ButtonViewImage = New System.Windows.Forms.Button
        Me.ButtonShowImages = New System.Windows.Forms.Button
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBoxClientCodeHeader = New System.Windows.Forms.TextBox
        Me.TextBoxClientNameHeader = New System.Windows.Forms.TextBox
        Me.LabelClosedAccount = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.TextBoxClientCodeHead = New System.Windows.Forms.TextBox
        Me.TextBoxClientNameHead = New System.Windows.Forms.TextBox
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageGeneral.SuspendLayout()
        Me.TableLayoutPanelGeneral.SuspendLayout()
        Me.TabPagePersonal.SuspendLayout()
        Me.TableLayoutPanelPersonal.SuspendLayout()
        Me.TabPageAddress.SuspendLayout()
        Me.TableLayoutPanelAddress.SuspendLayout()
        Me.TabPageBusiness.SuspendLayout()
        Me.TableLayoutPanelBusiness.SuspendLayout()
        Me.TabPageContactNumbers.SuspendLayout()
        Me.TableLayoutPanelContact.SuspendLayout()
        Me.TabPageBeneficiary.SuspendLayout()
        Me.TableLayoutPanelBeneficiary.SuspendLayout()
        CType(Me.DataGridViewBeneficiary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigatorBeneficiary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorBeneficiary.SuspendLayout()
        Me.TabPageSubscription.SuspendLayout()
        Me.TableLayoutPanelSubscription.SuspendLayout()
        Me.TabPageOtherInfo.SuspendLayout()
        Me.TableLayoutPanelOther.SuspendLayout()
        Me.TableLayoutPanelPicture.SuspendLayout()
        CType(Me.PictureBoxClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel9, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(940, 617)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 10
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.79404!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.39748!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.46808!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.46808!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.46808!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.46808!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.46808!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.46808!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 8, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonLastNumber, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSearch, 7, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSave, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonAdd, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonCreateAccount, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonDelete, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonClosedAccount, 1, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 563)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(934, 51)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.Location = New System.Drawing.Point(789, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(103, 35)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonLastNumber
        '
        Me.ButtonLastNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonLastNumber.Location = New System.Drawing.Point(135, 3)
        Me.ButtonLastNumber.Name = "ButtonLastNumber"
        Me.ButtonLastNumber.Size = New System.Drawing.Size(103, 35)
        Me.ButtonLastNumber.TabIndex = 8
        Me.ButtonLastNumber.Text = "Last Number"
        Me.ButtonLastNumber.UseVisualStyleBackColor = True
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSearch.Location = New System.Drawing.Point(680, 3)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(103, 35)
        Me.ButtonSearch.TabIndex = 6
        Me.ButtonSearch.Text = "Search"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonSave.Location = New System.Drawing.Point(571, 3)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(103, 35)
        Me.ButtonSave.TabIndex = 1
        Me.ButtonSave.TabStop = False
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonAdd.Location = New System.Drawing.Point(462, 3)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(103, 35)
        Me.ButtonAdd.TabIndex = 2
        Me.ButtonAdd.TabStop = False
        Me.ButtonAdd.Text = "Add"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ButtonCreateAccount
        '
        Me.ButtonCreateAccount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonCreateAccount.Location = New System.Drawing.Point(244, 3)
        Me.ButtonCreateAccount.Name = "ButtonCreateAccount"
        Me.ButtonCreateAccount.Size = New System.Drawing.Size(103, 35)
        Me.ButtonCreateAccount.TabIndex = 7
        Me.ButtonCreateAccount.Text = "Create Account"
        Me.ButtonCreateAccount.UseVisualStyleBackColor = True
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonDelete.Location = New System.Drawing.Point(353, 3)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(103, 35)
        Me.ButtonDelete.TabIndex = 5
        Me.ButtonDelete.TabStop = False
        Me.ButtonDelete.Text = "Delete"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'ButtonClosedAccount
        '
        Me.ButtonClosedAccount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonClosedAccount.Location = New System.Drawing.Point(23, 3)
        Me.ButtonClosedAccount.Name = "ButtonClosedAccount"
        Me.ButtonClosedAccount.Size = New System.Drawing.Size(106, 35)
        Me.ButtonClosedAccount.TabIndex = 9
        Me.ButtonClosedAccount.Text = "Close Account"
        Me.ButtonClosedAccount.UseVisualStyleBackColor = True
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.Black
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(940, 35)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Client File"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.AutoSize = True
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel4.Controls.Add(Me.TabControl1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanelPicture, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ButtonViewImage, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.ButtonShowImages, 2, 2)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 95)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 3
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(940, 460)
        Me.TableLayoutPanel4.TabIndex = 10
        '
        'TabControl1
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.TabControl1, 2)
        Me.TabControl1.Controls.Add(Me.TabPageGeneral)
        Me.TabControl1.Controls.Add(Me.TabPagePersonal)
        Me.TabControl1.Controls.Add(Me.TabPageAddress)
        Me.TabControl1.Controls.Add(Me.TabPageBusiness)
        Me.TabControl1.Controls.Add(Me.TabPageContactNumbers)
        Me.TabControl1.Controls.Add(Me.TabPageBeneficiary)
        Me.TabControl1.Controls.Add(Me.TabPageSubscription)
        Me.TabControl1.Controls.Add(Me.TabPageOtherInfo)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(6, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(10, 8)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(712, 392)
        Me.TabControl1.TabIndex = 9
        '
        'TabPageGeneral
        '
        Me.TabPageGeneral.AutoScroll = True
        Me.TabPageGeneral.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageGeneral.Controls.Add(Me.TableLayoutPanelGeneral)
        Me.TabPageGeneral.Location = New System.Drawing.Point(4, 32)
        Me.TabPageGeneral.Name = "TabPageGeneral"
        Me.TabPageGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGeneral.Size = New System.Drawing.Size(704, 356)
        Me.TabPageGeneral.TabIndex = 0
        Me.TabPageGeneral.Text = "General"
        Me.TabPageGeneral.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelGeneral
        '
        Me.TableLayoutPanelGeneral.AutoSize = True
        Me.TableLayoutPanelGeneral.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelGeneral.ColumnCount = 4
        Me.TableLayoutPanelGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxClientCode, 1, 1)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxAccountName, 1, 2)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label5, 0, 9)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label10, 0, 16)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxHeadAccount, 1, 16)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxEmployee_Id, 1, 10)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.CheckBoxClosed, 3, 1)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label9, 0, 10)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label11, 0, 3)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label12, 0, 4)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxLastName, 1, 3)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxFirstName, 1, 4)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.DateTimePickerMembership, 1, 9)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxClient_Category, 1, 7)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxBranch, 1, 14)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxRank, 3, 14)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxCluster, 3, 10)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxGroup_Area, 3, 9)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ButtonType, 2, 7)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxClientType, 3, 7)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ButtonGroup, 2, 9)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ButtonCluster, 2, 10)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ButtonRank, 2, 14)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ButtonBranch, 0, 14)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ButtonCategory, 0, 7)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ButtonSetHeadAccount, 1, 17)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ButtonResetHeadAccount, 2, 17)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ButtonCollector, 2, 6)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.ComboBoxCollector, 3, 6)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxMidName, 1, 5)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label13, 0, 5)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.Label52, 2, 15)
        Me.TableLayoutPanelGeneral.Controls.Add(Me.TextBoxTIN, 3, 15)
        Me.TableLayoutPanelGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelGeneral.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelGeneral.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelGeneral.Name = "TableLayoutPanelGeneral"
        Me.TableLayoutPanelGeneral.RowCount = 18
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelGeneral.Size = New System.Drawing.Size(698, 350)
        Me.TableLayoutPanelGeneral.TabIndex = 0
        '
        'TextBoxClientCode
        '
        Me.TextBoxClientCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientCode.Location = New System.Drawing.Point(100, 5)
        Me.TextBoxClientCode.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxClientCode.MaxLength = 20
        Me.TextBoxClientCode.Name = "TextBoxClientCode"
        Me.TextBoxClientCode.Size = New System.Drawing.Size(193, 21)
        Me.TextBoxClientCode.TabIndex = 0
        '
        'TextBoxAccountName
        '
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxAccountName, 3)
        Me.TextBoxAccountName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxAccountName.Location = New System.Drawing.Point(100, 28)
        Me.TextBoxAccountName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxAccountName.MaxLength = 60
        Me.TextBoxAccountName.Name = "TextBoxAccountName"
        Me.TextBoxAccountName.Size = New System.Drawing.Size(513, 21)
        Me.TextBoxAccountName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Account Number"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(3, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Account Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(36, 168)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 22)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Membership"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.ForeColor = System.Drawing.Color.DimGray
        Me.Label10.Location = New System.Drawing.Point(3, 264)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 23)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Head Account"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxHeadAccount
        '
        Me.TextBoxHeadAccount.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxHeadAccount, 3)
        Me.TextBoxHeadAccount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxHeadAccount.Location = New System.Drawing.Point(100, 264)
        Me.TextBoxHeadAccount.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxHeadAccount.Name = "TextBoxHeadAccount"
        Me.TextBoxHeadAccount.ReadOnly = True
        Me.TextBoxHeadAccount.Size = New System.Drawing.Size(514, 21)
        Me.TextBoxHeadAccount.TabIndex = 11
        '
        'TextBoxEmployee_Id
        '
        Me.TextBoxEmployee_Id.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxEmployee_Id.Location = New System.Drawing.Point(100, 192)
        Me.TextBoxEmployee_Id.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.TextBoxEmployee_Id.MaxLength = 20
        Me.TextBoxEmployee_Id.Name = "TextBoxEmployee_Id"
        Me.TextBoxEmployee_Id.Size = New System.Drawing.Size(193, 21)
        Me.TextBoxEmployee_Id.TabIndex = 7
        '
        'CheckBoxClosed
        '
        Me.CheckBoxClosed.AutoSize = True
        Me.CheckBoxClosed.Enabled = False
        Me.CheckBoxClosed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxClosed.Location = New System.Drawing.Point(452, 8)
        Me.CheckBoxClosed.Name = "CheckBoxClosed"
        Me.CheckBoxClosed.Size = New System.Drawing.Size(98, 17)
        Me.CheckBoxClosed.TabIndex = 18
        Me.CheckBoxClosed.Text = "Closed Account"
        Me.CheckBoxClosed.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(27, 192)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 22)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Employee No."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(3, 51)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 23)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Last Name"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(3, 74)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(94, 23)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "First Name"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxLastName
        '
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxLastName, 2)
        Me.TextBoxLastName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLastName.Location = New System.Drawing.Point(100, 51)
        Me.TextBoxLastName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxLastName.Name = "TextBoxLastName"
        Me.TextBoxLastName.Size = New System.Drawing.Size(293, 21)
        Me.TextBoxLastName.TabIndex = 2
        '
        'TextBoxFirstName
        '
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxFirstName, 2)
        Me.TextBoxFirstName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxFirstName.Location = New System.Drawing.Point(100, 74)
        Me.TextBoxFirstName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxFirstName.Name = "TextBoxFirstName"
        Me.TextBoxFirstName.Size = New System.Drawing.Size(293, 21)
        Me.TextBoxFirstName.TabIndex = 3
        '
        'DateTimePickerMembership
        '
        Me.DateTimePickerMembership.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerMembership.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerMembership.Location = New System.Drawing.Point(100, 168)
        Me.DateTimePickerMembership.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.DateTimePickerMembership.Name = "DateTimePickerMembership"
        Me.DateTimePickerMembership.Size = New System.Drawing.Size(193, 21)
        Me.DateTimePickerMembership.TabIndex = 6
        '
        'ComboBoxClient_Category
        '
        Me.ComboBoxClient_Category.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxClient_Category.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxClient_Category.FormattingEnabled = True
        Me.ComboBoxClient_Category.Location = New System.Drawing.Point(100, 144)
        Me.ComboBoxClient_Category.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.ComboBoxClient_Category.Name = "ComboBoxClient_Category"
        Me.ComboBoxClient_Category.Size = New System.Drawing.Size(193, 23)
        Me.ComboBoxClient_Category.TabIndex = 5
        '
        'ComboBoxBranch
        '
        Me.ComboBoxBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxBranch.FormattingEnabled = True
        Me.ComboBoxBranch.Location = New System.Drawing.Point(100, 216)
        Me.ComboBoxBranch.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.ComboBoxBranch.Name = "ComboBoxBranch"
        Me.ComboBoxBranch.Size = New System.Drawing.Size(193, 23)
        Me.ComboBoxBranch.TabIndex = 25
        '
        'ComboBoxRank
        '
        Me.ComboBoxRank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxRank.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxRank.FormattingEnabled = True
        Me.ComboBoxRank.Location = New System.Drawing.Point(449, 216)
        Me.ComboBoxRank.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.ComboBoxRank.Name = "ComboBoxRank"
        Me.ComboBoxRank.Size = New System.Drawing.Size(193, 23)
        Me.ComboBoxRank.TabIndex = 10
        '
        'ComboBoxCluster
        '
        Me.ComboBoxCluster.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCluster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxCluster.FormattingEnabled = True
        Me.ComboBoxCluster.Location = New System.Drawing.Point(449, 192)
        Me.ComboBoxCluster.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.ComboBoxCluster.Name = "ComboBoxCluster"
        Me.ComboBoxCluster.Size = New System.Drawing.Size(193, 23)
        Me.ComboBoxCluster.TabIndex = 9
        '
        'ComboBoxGroup_Area
        '
        Me.ComboBoxGroup_Area.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxGroup_Area.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxGroup_Area.FormattingEnabled = True
        Me.ComboBoxGroup_Area.Location = New System.Drawing.Point(449, 168)
        Me.ComboBoxGroup_Area.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.ComboBoxGroup_Area.Name = "ComboBoxGroup_Area"
        Me.ComboBoxGroup_Area.Size = New System.Drawing.Size(193, 23)
        Me.ComboBoxGroup_Area.TabIndex = 8
        '
        'ButtonType
        '
        Me.ButtonType.Location = New System.Drawing.Point(349, 144)
        Me.ButtonType.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonType.Name = "ButtonType"
        Me.ButtonType.Size = New System.Drawing.Size(100, 23)
        Me.ButtonType.TabIndex = 26
        Me.ButtonType.Text = "Type"
        Me.ButtonType.UseVisualStyleBackColor = True
        '
        'ComboBoxClientType
        '
        Me.ComboBoxClientType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxClientType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxClientType.FormattingEnabled = True
        Me.ComboBoxClientType.Location = New System.Drawing.Point(449, 144)
        Me.ComboBoxClientType.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.ComboBoxClientType.Name = "ComboBoxClientType"
        Me.ComboBoxClientType.Size = New System.Drawing.Size(193, 23)
        Me.ComboBoxClientType.TabIndex = 27
        '
        'ButtonGroup
        '
        Me.ButtonGroup.Location = New System.Drawing.Point(349, 168)
        Me.ButtonGroup.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.ButtonGroup.Name = "ButtonGroup"
        Me.ButtonGroup.Size = New System.Drawing.Size(100, 23)
        Me.ButtonGroup.TabIndex = 28
        Me.ButtonGroup.Text = "Group"
        Me.ButtonGroup.UseVisualStyleBackColor = True
        '
        'ButtonCluster
        '
        Me.ButtonCluster.Location = New System.Drawing.Point(349, 192)
        Me.ButtonCluster.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.ButtonCluster.Name = "ButtonCluster"
        Me.ButtonCluster.Size = New System.Drawing.Size(100, 23)
        Me.ButtonCluster.TabIndex = 29
        Me.ButtonCluster.Text = "Cluster"
        Me.ButtonCluster.UseVisualStyleBackColor = True
        '
        'ButtonRank
        '
        Me.ButtonRank.Location = New System.Drawing.Point(349, 216)
        Me.ButtonRank.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.ButtonRank.Name = "ButtonRank"
        Me.ButtonRank.Size = New System.Drawing.Size(100, 23)
        Me.ButtonRank.TabIndex = 30
        Me.ButtonRank.Text = "Rank"
        Me.ButtonRank.UseVisualStyleBackColor = True
        '
        'ButtonBranch
        '
        Me.ButtonBranch.Location = New System.Drawing.Point(0, 216)
        Me.ButtonBranch.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.ButtonBranch.Name = "ButtonBranch"
        Me.ButtonBranch.Size = New System.Drawing.Size(100, 23)
        Me.ButtonBranch.TabIndex = 31
        Me.ButtonBranch.Text = "Branch"
        Me.ButtonBranch.UseVisualStyleBackColor = True
        '
        'ButtonCategory
        '
        Me.ButtonCategory.Location = New System.Drawing.Point(0, 144)
        Me.ButtonCategory.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.ButtonCategory.Name = "ButtonCategory"
        Me.ButtonCategory.Size = New System.Drawing.Size(100, 23)
        Me.ButtonCategory.TabIndex = 32
        Me.ButtonCategory.Text = "Category"
        Me.ButtonCategory.UseVisualStyleBackColor = True
        '
        'ButtonSetHeadAccount
        '
        Me.ButtonSetHeadAccount.Location = New System.Drawing.Point(103, 290)
        Me.ButtonSetHeadAccount.Name = "ButtonSetHeadAccount"
        Me.ButtonSetHeadAccount.Size = New System.Drawing.Size(108, 28)
        Me.ButtonSetHeadAccount.TabIndex = 33
        Me.ButtonSetHeadAccount.Text = "Set Head Account"
        Me.ButtonSetHeadAccount.UseVisualStyleBackColor = True
        '
        'ButtonResetHeadAccount
        '
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.ButtonResetHeadAccount, 2)
        Me.ButtonResetHeadAccount.Location = New System.Drawing.Point(352, 290)
        Me.ButtonResetHeadAccount.Name = "ButtonResetHeadAccount"
        Me.ButtonResetHeadAccount.Size = New System.Drawing.Size(123, 28)
        Me.ButtonResetHeadAccount.TabIndex = 34
        Me.ButtonResetHeadAccount.Text = "Reset Head Account"
        Me.ButtonResetHeadAccount.UseVisualStyleBackColor = True
        '
        'ButtonCollector
        '
        Me.ButtonCollector.Location = New System.Drawing.Point(349, 120)
        Me.ButtonCollector.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonCollector.Name = "ButtonCollector"
        Me.ButtonCollector.Size = New System.Drawing.Size(100, 23)
        Me.ButtonCollector.TabIndex = 35
        Me.ButtonCollector.Text = "Collector"
        Me.ButtonCollector.UseVisualStyleBackColor = True
        '
        'ComboBoxCollector
        '
        Me.ComboBoxCollector.BackColor = System.Drawing.Color.White
        Me.ComboBoxCollector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCollector.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxCollector.FormattingEnabled = True
        Me.ComboBoxCollector.Location = New System.Drawing.Point(449, 120)
        Me.ComboBoxCollector.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.ComboBoxCollector.Name = "ComboBoxCollector"
        Me.ComboBoxCollector.Size = New System.Drawing.Size(193, 23)
        Me.ComboBoxCollector.TabIndex = 36
        '
        'TextBoxMidName
        '
        Me.TableLayoutPanelGeneral.SetColumnSpan(Me.TextBoxMidName, 2)
        Me.TextBoxMidName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxMidName.Location = New System.Drawing.Point(100, 97)
        Me.TextBoxMidName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxMidName.Name = "TextBoxMidName"
        Me.TextBoxMidName.Size = New System.Drawing.Size(293, 21)
        Me.TextBoxMidName.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.ForeColor = System.Drawing.Color.DimGray
        Me.Label13.Location = New System.Drawing.Point(0, 97)
        Me.Label13.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 21)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Middle Name"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label52.ForeColor = System.Drawing.Color.DimGray
        Me.Label52.Location = New System.Drawing.Point(414, 241)
        Me.Label52.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(35, 21)
        Me.Label52.TabIndex = 37
        Me.Label52.Text = "TIN #"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxTIN
        '
        Me.TextBoxTIN.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTIN.Location = New System.Drawing.Point(449, 241)
        Me.TextBoxTIN.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxTIN.MaxLength = 45
        Me.TextBoxTIN.Name = "TextBoxTIN"
        Me.TextBoxTIN.Size = New System.Drawing.Size(193, 21)
        Me.TextBoxTIN.TabIndex = 38
        '
        'TabPagePersonal
        '
        Me.TabPagePersonal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPagePersonal.Controls.Add(Me.TableLayoutPanelPersonal)
        Me.TabPagePersonal.Location = New System.Drawing.Point(4, 32)
        Me.TabPagePersonal.Name = "TabPagePersonal"
        Me.TabPagePersonal.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePersonal.Size = New System.Drawing.Size(704, 356)
        Me.TabPagePersonal.TabIndex = 7
        Me.TabPagePersonal.Text = "Personal"
        Me.TabPagePersonal.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelPersonal
        '
        Me.TableLayoutPanelPersonal.AutoSize = True
        Me.TableLayoutPanelPersonal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelPersonal.ColumnCount = 2
        Me.TableLayoutPanelPersonal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanelPersonal.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelPersonal.Controls.Add(Me.Label14, 0, 4)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.Label15, 0, 5)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.TextBoxSpouseName, 1, 4)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.TextBoxEducation, 1, 5)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.Label16, 0, 6)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.TextBoxOccupation, 1, 6)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.Label17, 0, 1)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.DateTimePickerBirthdate, 1, 1)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.Label18, 0, 2)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.ComboBoxGender, 1, 2)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.Label19, 0, 3)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.ComboBoxCivilStatus, 1, 3)
        Me.TableLayoutPanelPersonal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelPersonal.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelPersonal.Name = "TableLayoutPanelPersonal"
        Me.TableLayoutPanelPersonal.RowCount = 8
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelPersonal.Size = New System.Drawing.Size(698, 350)
        Me.TableLayoutPanelPersonal.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.ForeColor = System.Drawing.Color.DimGray
        Me.Label14.Location = New System.Drawing.Point(3, 101)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(123, 27)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Spouse Name"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.ForeColor = System.Drawing.Color.DimGray
        Me.Label15.Location = New System.Drawing.Point(3, 128)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(123, 27)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Education"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxSpouseName
        '
        Me.TextBoxSpouseName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSpouseName.Location = New System.Drawing.Point(132, 104)
        Me.TextBoxSpouseName.MaxLength = 45
        Me.TextBoxSpouseName.Name = "TextBoxSpouseName"
        Me.TextBoxSpouseName.Size = New System.Drawing.Size(463, 21)
        Me.TextBoxSpouseName.TabIndex = 15
        '
        'TextBoxEducation
        '
        Me.TextBoxEducation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxEducation.Location = New System.Drawing.Point(132, 131)
        Me.TextBoxEducation.MaxLength = 30
        Me.TextBoxEducation.Name = "TextBoxEducation"
        Me.TextBoxEducation.Size = New System.Drawing.Size(463, 21)
        Me.TextBoxEducation.TabIndex = 16
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.ForeColor = System.Drawing.Color.DimGray
        Me.Label16.Location = New System.Drawing.Point(3, 155)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(123, 30)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Occupation/Profession"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxOccupation
        '
        Me.TextBoxOccupation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxOccupation.Location = New System.Drawing.Point(132, 158)
        Me.TextBoxOccupation.MaxLength = 30
        Me.TextBoxOccupation.Name = "TextBoxOccupation"
        Me.TextBoxOccupation.Size = New System.Drawing.Size(463, 21)
        Me.TextBoxOccupation.TabIndex = 17
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.ForeColor = System.Drawing.Color.DimGray
        Me.Label17.Location = New System.Drawing.Point(3, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(123, 27)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Birthdate"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateTimePickerBirthdate
        '
        Me.DateTimePickerBirthdate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerBirthdate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerBirthdate.Location = New System.Drawing.Point(132, 23)
        Me.DateTimePickerBirthdate.Name = "DateTimePickerBirthdate"
        Me.DateTimePickerBirthdate.Size = New System.Drawing.Size(200, 21)
        Me.DateTimePickerBirthdate.TabIndex = 12
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.ForeColor = System.Drawing.Color.DimGray
        Me.Label18.Location = New System.Drawing.Point(3, 47)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(123, 27)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "Gender"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxGender
        '
        Me.ComboBoxGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxGender.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxGender.FormattingEnabled = True
        Me.ComboBoxGender.Location = New System.Drawing.Point(132, 50)
        Me.ComboBoxGender.Name = "ComboBoxGender"
        Me.ComboBoxGender.Size = New System.Drawing.Size(200, 23)
        Me.ComboBoxGender.TabIndex = 13
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.ForeColor = System.Drawing.Color.DimGray
        Me.Label19.Location = New System.Drawing.Point(3, 74)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(123, 27)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "Civil Status"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxCivilStatus
        '
        Me.ComboBoxCivilStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCivilStatus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxCivilStatus.FormattingEnabled = True
        Me.ComboBoxCivilStatus.Location = New System.Drawing.Point(132, 77)
        Me.ComboBoxCivilStatus.Name = "ComboBoxCivilStatus"
        Me.ComboBoxCivilStatus.Size = New System.Drawing.Size(200, 23)
        Me.ComboBoxCivilStatus.TabIndex = 14
        '
        'TabPageAddress
        '
        Me.TabPageAddress.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageAddress.Controls.Add(Me.TableLayoutPanelAddress)
        Me.TabPageAddress.Location = New System.Drawing.Point(4, 32)
        Me.TabPageAddress.Name = "TabPageAddress"
        Me.TabPageAddress.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAddress.Size = New System.Drawing.Size(704, 356)
        Me.TabPageAddress.TabIndex = 1
        Me.TabPageAddress.Text = "Address"
        Me.TabPageAddress.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelAddress
        '
        Me.TableLayoutPanelAddress.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelAddress.ColumnCount = 2
        Me.TableLayoutPanelAddress.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelAddress.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAddress.Controls.Add(Me.Label20, 0, 1)
        Me.TableLayoutPanelAddress.Controls.Add(Me.Label21, 0, 2)
        Me.TableLayoutPanelAddress.Controls.Add(Me.Label22, 0, 3)
        Me.TableLayoutPanelAddress.Controls.Add(Me.Label23, 0, 4)
        Me.TableLayoutPanelAddress.Controls.Add(Me.Label24, 0, 5)
        Me.TableLayoutPanelAddress.Controls.Add(Me.TextBoxStreet, 1, 1)
        Me.TableLayoutPanelAddress.Controls.Add(Me.TextBoxTown, 1, 2)
        Me.TableLayoutPanelAddress.Controls.Add(Me.TextBoxCity, 1, 3)
        Me.TableLayoutPanelAddress.Controls.Add(Me.TextBoxCountry, 1, 4)
        Me.TableLayoutPanelAddress.Controls.Add(Me.TextBoxZipcode, 1, 5)
        Me.TableLayoutPanelAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelAddress.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelAddress.Name = "TableLayoutPanelAddress"
        Me.TableLayoutPanelAddress.RowCount = 7
        Me.TableLayoutPanelAddress.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelAddress.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelAddress.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelAddress.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelAddress.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelAddress.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelAddress.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelAddress.Size = New System.Drawing.Size(698, 350)
        Me.TableLayoutPanelAddress.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.ForeColor = System.Drawing.Color.DimGray
        Me.Label20.Location = New System.Drawing.Point(3, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(94, 23)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Street"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.ForeColor = System.Drawing.Color.DimGray
        Me.Label21.Location = New System.Drawing.Point(3, 43)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(94, 23)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Town/Village"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.ForeColor = System.Drawing.Color.DimGray
        Me.Label22.Location = New System.Drawing.Point(3, 66)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(94, 23)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "City/Province"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.ForeColor = System.Drawing.Color.DimGray
        Me.Label23.Location = New System.Drawing.Point(3, 89)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(94, 23)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Country"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.ForeColor = System.Drawing.Color.DimGray
        Me.Label24.Location = New System.Drawing.Point(3, 112)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(94, 23)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Zip code"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxStreet
        '
        Me.TextBoxStreet.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxStreet.Location = New System.Drawing.Point(100, 20)
        Me.TextBoxStreet.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxStreet.MaxLength = 30
        Me.TextBoxStreet.Name = "TextBoxStreet"
        Me.TextBoxStreet.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxStreet.TabIndex = 5
        '
        'TextBoxTown
        '
        Me.TextBoxTown.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTown.Location = New System.Drawing.Point(100, 43)
        Me.TextBoxTown.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxTown.MaxLength = 30
        Me.TextBoxTown.Name = "TextBoxTown"
        Me.TextBoxTown.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxTown.TabIndex = 6
        '
        'TextBoxCity
        '
        Me.TextBoxCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCity.Location = New System.Drawing.Point(100, 66)
        Me.TextBoxCity.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxCity.MaxLength = 30
        Me.TextBoxCity.Name = "TextBoxCity"
        Me.TextBoxCity.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxCity.TabIndex = 7
        '
        'TextBoxCountry
        '
        Me.TextBoxCountry.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCountry.Location = New System.Drawing.Point(100, 89)
        Me.TextBoxCountry.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxCountry.MaxLength = 30
        Me.TextBoxCountry.Name = "TextBoxCountry"
        Me.TextBoxCountry.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxCountry.TabIndex = 8
        '
        'TextBoxZipcode
        '
        Me.TextBoxZipcode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxZipcode.Location = New System.Drawing.Point(100, 112)
        Me.TextBoxZipcode.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxZipcode.MaxLength = 10
        Me.TextBoxZipcode.Name = "TextBoxZipcode"
        Me.TextBoxZipcode.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxZipcode.TabIndex = 9
        '
        'TabPageBusiness
        '
        Me.TabPageBusiness.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageBusiness.Controls.Add(Me.TableLayoutPanelBusiness)
        Me.TabPageBusiness.Location = New System.Drawing.Point(4, 32)
        Me.TabPageBusiness.Name = "TabPageBusiness"
        Me.TabPageBusiness.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBusiness.Size = New System.Drawing.Size(704, 356)
        Me.TabPageBusiness.TabIndex = 2
        Me.TabPageBusiness.Text = "Business"
        Me.TabPageBusiness.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelBusiness
        '
        Me.TableLayoutPanelBusiness.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelBusiness.ColumnCount = 2
        Me.TableLayoutPanelBusiness.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelBusiness.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label25, 0, 2)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label26, 0, 3)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label27, 0, 4)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label28, 0, 5)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label29, 0, 6)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label30, 0, 7)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label31, 0, 8)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label32, 0, 9)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.TextBoxBusinessName, 1, 1)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.TextBoxBusinessType, 1, 2)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.TextBoxBusinessStreet, 1, 3)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.TextBoxBusinessTown, 1, 4)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.TextBoxBusinessCity, 1, 5)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.TextBoxBusinessCountry, 1, 6)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.TextBoxBusinessZipcode, 1, 7)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.TextBoxBusinessTelephone, 1, 8)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.TextBoxBusinessFax, 1, 9)
        Me.TableLayoutPanelBusiness.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelBusiness.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelBusiness.Name = "TableLayoutPanelBusiness"
        Me.TableLayoutPanelBusiness.RowCount = 11
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelBusiness.Size = New System.Drawing.Size(698, 350)
        Me.TableLayoutPanelBusiness.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.ForeColor = System.Drawing.Color.DimGray
        Me.Label7.Location = New System.Drawing.Point(3, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 23)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Business Name"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.ForeColor = System.Drawing.Color.DimGray
        Me.Label25.Location = New System.Drawing.Point(3, 43)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(94, 23)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "Business Type"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.ForeColor = System.Drawing.Color.DimGray
        Me.Label26.Location = New System.Drawing.Point(3, 66)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(94, 23)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "Street"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.ForeColor = System.Drawing.Color.DimGray
        Me.Label27.Location = New System.Drawing.Point(3, 89)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(94, 23)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Town/Village"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label28.ForeColor = System.Drawing.Color.DimGray
        Me.Label28.Location = New System.Drawing.Point(3, 112)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(94, 23)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "City/Province"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.ForeColor = System.Drawing.Color.DimGray
        Me.Label29.Location = New System.Drawing.Point(3, 135)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(94, 23)
        Me.Label29.TabIndex = 5
        Me.Label29.Text = "Country"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.ForeColor = System.Drawing.Color.DimGray
        Me.Label30.Location = New System.Drawing.Point(3, 158)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(94, 23)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "Zip code"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.ForeColor = System.Drawing.Color.DimGray
        Me.Label31.Location = New System.Drawing.Point(3, 181)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(94, 23)
        Me.Label31.TabIndex = 7
        Me.Label31.Text = "Telephone"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.ForeColor = System.Drawing.Color.DimGray
        Me.Label32.Location = New System.Drawing.Point(3, 204)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(94, 23)
        Me.Label32.TabIndex = 8
        Me.Label32.Text = "Fax"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxBusinessName
        '
        Me.TextBoxBusinessName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxBusinessName.Location = New System.Drawing.Point(100, 20)
        Me.TextBoxBusinessName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessName.MaxLength = 30
        Me.TextBoxBusinessName.Name = "TextBoxBusinessName"
        Me.TextBoxBusinessName.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxBusinessName.TabIndex = 9
        '
        'TextBoxBusinessType
        '
        Me.TextBoxBusinessType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxBusinessType.Location = New System.Drawing.Point(100, 43)
        Me.TextBoxBusinessType.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessType.MaxLength = 30
        Me.TextBoxBusinessType.Name = "TextBoxBusinessType"
        Me.TextBoxBusinessType.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxBusinessType.TabIndex = 10
        '
        'TextBoxBusinessStreet
        '
        Me.TextBoxBusinessStreet.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxBusinessStreet.Location = New System.Drawing.Point(100, 66)
        Me.TextBoxBusinessStreet.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessStreet.MaxLength = 30
        Me.TextBoxBusinessStreet.Name = "TextBoxBusinessStreet"
        Me.TextBoxBusinessStreet.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxBusinessStreet.TabIndex = 11
        '
        'TextBoxBusinessTown
        '
        Me.TextBoxBusinessTown.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxBusinessTown.Location = New System.Drawing.Point(100, 89)
        Me.TextBoxBusinessTown.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessTown.MaxLength = 30
        Me.TextBoxBusinessTown.Name = "TextBoxBusinessTown"
        Me.TextBoxBusinessTown.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxBusinessTown.TabIndex = 12
        '
        'TextBoxBusinessCity
        '
        Me.TextBoxBusinessCity.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxBusinessCity.Location = New System.Drawing.Point(100, 112)
        Me.TextBoxBusinessCity.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessCity.MaxLength = 30
        Me.TextBoxBusinessCity.Name = "TextBoxBusinessCity"
        Me.TextBoxBusinessCity.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxBusinessCity.TabIndex = 13
        '
        'TextBoxBusinessCountry
        '
        Me.TextBoxBusinessCountry.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxBusinessCountry.Location = New System.Drawing.Point(100, 135)
        Me.TextBoxBusinessCountry.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessCountry.MaxLength = 30
        Me.TextBoxBusinessCountry.Name = "TextBoxBusinessCountry"
        Me.TextBoxBusinessCountry.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxBusinessCountry.TabIndex = 14
        '
        'TextBoxBusinessZipcode
        '
        Me.TextBoxBusinessZipcode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxBusinessZipcode.Location = New System.Drawing.Point(100, 158)
        Me.TextBoxBusinessZipcode.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessZipcode.MaxLength = 10
        Me.TextBoxBusinessZipcode.Name = "TextBoxBusinessZipcode"
        Me.TextBoxBusinessZipcode.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxBusinessZipcode.TabIndex = 15
        '
        'TextBoxBusinessTelephone
        '
        Me.TextBoxBusinessTelephone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxBusinessTelephone.Location = New System.Drawing.Point(100, 181)
        Me.TextBoxBusinessTelephone.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessTelephone.MaxLength = 30
        Me.TextBoxBusinessTelephone.Name = "TextBoxBusinessTelephone"
        Me.TextBoxBusinessTelephone.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxBusinessTelephone.TabIndex = 16
        '
        'TextBoxBusinessFax
        '
        Me.TextBoxBusinessFax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxBusinessFax.Location = New System.Drawing.Point(100, 204)
        Me.TextBoxBusinessFax.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessFax.MaxLength = 30
        Me.TextBoxBusinessFax.Name = "TextBoxBusinessFax"
        Me.TextBoxBusinessFax.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxBusinessFax.TabIndex = 17
        '
        'TabPageContactNumbers
        '
        Me.TabPageContactNumbers.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageContactNumbers.Controls.Add(Me.TableLayoutPanelContact)
        Me.TabPageContactNumbers.Location = New System.Drawing.Point(4, 32)
        Me.TabPageContactNumbers.Name = "TabPageContactNumbers"
        Me.TabPageContactNumbers.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageContactNumbers.Size = New System.Drawing.Size(704, 356)
        Me.TabPageContactNumbers.TabIndex = 3
        Me.TabPageContactNumbers.Text = "Contact Numbers"
        Me.TabPageContactNumbers.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelContact
        '
        Me.TableLayoutPanelContact.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelContact.ColumnCount = 3
        Me.TableLayoutPanelContact.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelContact.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 127.0!))
        Me.TableLayoutPanelContact.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelContact.Controls.Add(Me.Label34, 1, 1)
        Me.TableLayoutPanelContact.Controls.Add(Me.Label35, 1, 2)
        Me.TableLayoutPanelContact.Controls.Add(Me.Label36, 1, 3)
        Me.TableLayoutPanelContact.Controls.Add(Me.TextBoxTelephoneHome, 2, 1)
        Me.TableLayoutPanelContact.Controls.Add(Me.TextBoxMobilePhone, 2, 2)
        Me.TableLayoutPanelContact.Controls.Add(Me.TextBoxEmail, 2, 3)
        Me.TableLayoutPanelContact.Controls.Add(Me.Label45, 1, 4)
        Me.TableLayoutPanelContact.Controls.Add(Me.Label46, 1, 5)
        Me.TableLayoutPanelContact.Controls.Add(Me.Label47, 1, 6)
        Me.TableLayoutPanelContact.Controls.Add(Me.Label48, 1, 7)
        Me.TableLayoutPanelContact.Controls.Add(Me.Label49, 1, 8)
        Me.TableLayoutPanelContact.Controls.Add(Me.TextBoxIncase_name, 2, 5)
        Me.TableLayoutPanelContact.Controls.Add(Me.TextBoxIncase_address, 2, 6)
        Me.TableLayoutPanelContact.Controls.Add(Me.TextBoxIncase_telephone, 2, 7)
        Me.TableLayoutPanelContact.Controls.Add(Me.TextBoxIncase_relation, 2, 8)
        Me.TableLayoutPanelContact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelContact.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelContact.Name = "TableLayoutPanelContact"
        Me.TableLayoutPanelContact.RowCount = 10
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelContact.Size = New System.Drawing.Size(698, 350)
        Me.TableLayoutPanelContact.TabIndex = 0
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.ForeColor = System.Drawing.Color.DimGray
        Me.Label34.Location = New System.Drawing.Point(23, 20)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(121, 27)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Telephone Home"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.ForeColor = System.Drawing.Color.DimGray
        Me.Label35.Location = New System.Drawing.Point(23, 47)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(121, 27)
        Me.Label35.TabIndex = 1
        Me.Label35.Text = "Mobilephone"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label36.ForeColor = System.Drawing.Color.DimGray
        Me.Label36.Location = New System.Drawing.Point(23, 74)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(121, 27)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Email"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxTelephoneHome
        '
        Me.TextBoxTelephoneHome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTelephoneHome.Location = New System.Drawing.Point(150, 23)
        Me.TextBoxTelephoneHome.MaxLength = 30
        Me.TextBoxTelephoneHome.Name = "TextBoxTelephoneHome"
        Me.TextBoxTelephoneHome.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxTelephoneHome.TabIndex = 3
        '
        'TextBoxMobilePhone
        '
        Me.TextBoxMobilePhone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxMobilePhone.Location = New System.Drawing.Point(150, 50)
        Me.TextBoxMobilePhone.MaxLength = 30
        Me.TextBoxMobilePhone.Name = "TextBoxMobilePhone"
        Me.TextBoxMobilePhone.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxMobilePhone.TabIndex = 4
        '
        'TextBoxEmail
        '
        Me.TextBoxEmail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxEmail.Location = New System.Drawing.Point(150, 77)
        Me.TextBoxEmail.MaxLength = 100
        Me.TextBoxEmail.Name = "TextBoxEmail"
        Me.TextBoxEmail.Size = New System.Drawing.Size(399, 21)
        Me.TextBoxEmail.TabIndex = 5
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label45.Location = New System.Drawing.Point(23, 101)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(121, 20)
        Me.Label45.TabIndex = 6
        Me.Label45.Text = "In Case of Emergency"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label46.ForeColor = System.Drawing.Color.DimGray
        Me.Label46.Location = New System.Drawing.Point(23, 121)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(121, 27)
        Me.Label46.TabIndex = 7
        Me.Label46.Text = "Name"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label47.ForeColor = System.Drawing.Color.DimGray
        Me.Label47.Location = New System.Drawing.Point(23, 148)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(121, 27)
        Me.Label47.TabIndex = 8
        Me.Label47.Text = "Address"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label48.ForeColor = System.Drawing.Color.DimGray
        Me.Label48.Location = New System.Drawing.Point(23, 175)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(121, 27)
        Me.Label48.TabIndex = 9
        Me.Label48.Text = "Telephone"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label49.ForeColor = System.Drawing.Color.DimGray
        Me.Label49.Location = New System.Drawing.Point(23, 202)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(121, 27)
        Me.Label49.TabIndex = 10
        Me.Label49.Text = "Relationship"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxIncase_name
        '
        Me.TextBoxIncase_name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxIncase_name.Location = New System.Drawing.Point(150, 124)
        Me.TextBoxIncase_name.MaxLength = 45
        Me.TextBoxIncase_name.Name = "TextBoxIncase_name"
        Me.TextBoxIncase_name.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxIncase_name.TabIndex = 11
        '
        'TextBoxIncase_address
        '
        Me.TextBoxIncase_address.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxIncase_address.Location = New System.Drawing.Point(150, 151)
        Me.TextBoxIncase_address.MaxLength = 45
        Me.TextBoxIncase_address.Name = "TextBoxIncase_address"
        Me.TextBoxIncase_address.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxIncase_address.TabIndex = 12
        '
        'TextBoxIncase_telephone
        '
        Me.TextBoxIncase_telephone.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxIncase_telephone.Location = New System.Drawing.Point(150, 178)
        Me.TextBoxIncase_telephone.MaxLength = 45
        Me.TextBoxIncase_telephone.Name = "TextBoxIncase_telephone"
        Me.TextBoxIncase_telephone.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxIncase_telephone.TabIndex = 13
        '
        'TextBoxIncase_relation
        '
        Me.TextBoxIncase_relation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxIncase_relation.Location = New System.Drawing.Point(150, 205)
        Me.TextBoxIncase_relation.MaxLength = 45
        Me.TextBoxIncase_relation.Name = "TextBoxIncase_relation"
        Me.TextBoxIncase_relation.Size = New System.Drawing.Size(300, 21)
        Me.TextBoxIncase_relation.TabIndex = 14
        '
        'TabPageBeneficiary
        '
        Me.TabPageBeneficiary.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageBeneficiary.Controls.Add(Me.TableLayoutPanelBeneficiary)
        Me.TabPageBeneficiary.Location = New System.Drawing.Point(4, 32)
        Me.TabPageBeneficiary.Name = "TabPageBeneficiary"
        Me.TabPageBeneficiary.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBeneficiary.Size = New System.Drawing.Size(704, 356)
        Me.TabPageBeneficiary.TabIndex = 4
        Me.TabPageBeneficiary.Text = "Beneficiary"
        Me.TabPageBeneficiary.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelBeneficiary
        '
        Me.TableLayoutPanelBeneficiary.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelBeneficiary.ColumnCount = 3
        Me.TableLayoutPanelBeneficiary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelBeneficiary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelBeneficiary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelBeneficiary.Controls.Add(Me.DataGridViewBeneficiary, 1, 1)
        Me.TableLayoutPanelBeneficiary.Controls.Add(Me.BindingNavigatorBeneficiary, 1, 2)
        Me.TableLayoutPanelBeneficiary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelBeneficiary.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelBeneficiary.Name = "TableLayoutPanelBeneficiary"
        Me.TableLayoutPanelBeneficiary.RowCount = 4
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelBeneficiary.Size = New System.Drawing.Size(698, 350)
        Me.TableLayoutPanelBeneficiary.TabIndex = 0
        '
        'DataGridViewBeneficiary
        '
        Me.DataGridViewBeneficiary.AllowUserToAddRows = False
        Me.DataGridViewBeneficiary.AllowUserToDeleteRows = False
        Me.DataGridViewBeneficiary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBeneficiary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewBeneficiary.Location = New System.Drawing.Point(23, 23)
        Me.DataGridViewBeneficiary.Name = "DataGridViewBeneficiary"
        Me.DataGridViewBeneficiary.Size = New System.Drawing.Size(652, 279)
        Me.DataGridViewBeneficiary.TabIndex = 0
        '
        'BindingNavigatorBeneficiary
        '
        Me.BindingNavigatorBeneficiary.AddNewItem = Nothing
        Me.BindingNavigatorBeneficiary.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorBeneficiary.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigatorBeneficiary.DeleteItem = Nothing
        Me.BindingNavigatorBeneficiary.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigatorBeneficiary.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator2, Me.ToolStripButtonTrandetDelete, Me.ToolStripButtonAddBeneficiary})
        Me.BindingNavigatorBeneficiary.Location = New System.Drawing.Point(20, 305)
        Me.BindingNavigatorBeneficiary.MoveFirstItem = Nothing
        Me.BindingNavigatorBeneficiary.MoveLastItem = Nothing
        Me.BindingNavigatorBeneficiary.MoveNextItem = Nothing
        Me.BindingNavigatorBeneficiary.MovePreviousItem = Nothing
        Me.BindingNavigatorBeneficiary.Name = "BindingNavigatorBeneficiary"
        Me.BindingNavigatorBeneficiary.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigatorBeneficiary.Size = New System.Drawing.Size(658, 25)
        Me.BindingNavigatorBeneficiary.TabIndex = 1
        Me.BindingNavigatorBeneficiary.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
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
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonTrandetDelete
        '
        Me.ToolStripButtonTrandetDelete.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButtonTrandetDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonTrandetDelete.Image = CType(resources.GetObject("ToolStripButtonTrandetDelete.Image"), System.Drawing.Image)
        Me.ToolStripButtonTrandetDelete.Name = "ToolStripButtonTrandetDelete"
        Me.ToolStripButtonTrandetDelete.RightToLeftAutoMirrorImage = True
        Me.ToolStripButtonTrandetDelete.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonTrandetDelete.Text = "Delete"
        '
        'ToolStripButtonAddBeneficiary
        '
        Me.ToolStripButtonAddBeneficiary.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAddBeneficiary.Image = CType(resources.GetObject("ToolStripButtonAddBeneficiary.Image"), System.Drawing.Image)
        Me.ToolStripButtonAddBeneficiary.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddBeneficiary.Name = "ToolStripButtonAddBeneficiary"
        Me.ToolStripButtonAddBeneficiary.Size = New System.Drawing.Size(33, 22)
        Me.ToolStripButtonAddBeneficiary.Text = "Add"
        '
        'TabPageSubscription
        '
        Me.TabPageSubscription.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageSubscription.Controls.Add(Me.TableLayoutPanelSubscription)
        Me.TabPageSubscription.Location = New System.Drawing.Point(4, 32)
        Me.TabPageSubscription.Name = "TabPageSubscription"
        Me.TabPageSubscription.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSubscription.Size = New System.Drawing.Size(704, 356)
        Me.TabPageSubscription.TabIndex = 5
        Me.TabPageSubscription.Text = "Subscription"
        Me.TabPageSubscription.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelSubscription
        '
        Me.TableLayoutPanelSubscription.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelSubscription.ColumnCount = 3
        Me.TableLayoutPanelSubscription.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelSubscription.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanelSubscription.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelSubscription.Controls.Add(Me.Label42, 1, 1)
        Me.TableLayoutPanelSubscription.Controls.Add(Me.TextBoxIn_good_standing, 2, 2)
        Me.TableLayoutPanelSubscription.Controls.Add(Me.TextBoxSubscribedCapital, 2, 1)
        Me.TableLayoutPanelSubscription.Controls.Add(Me.Label43, 1, 2)
        Me.TableLayoutPanelSubscription.Controls.Add(Me.Label44, 1, 3)
        Me.TableLayoutPanelSubscription.Controls.Add(Me.TextBoxVoting_right, 2, 3)
        Me.TableLayoutPanelSubscription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelSubscription.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelSubscription.Name = "TableLayoutPanelSubscription"
        Me.TableLayoutPanelSubscription.RowCount = 5
        Me.TableLayoutPanelSubscription.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelSubscription.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelSubscription.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelSubscription.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelSubscription.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelSubscription.Size = New System.Drawing.Size(698, 350)
        Me.TableLayoutPanelSubscription.TabIndex = 1
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label42.ForeColor = System.Drawing.Color.DimGray
        Me.Label42.Location = New System.Drawing.Point(23, 20)
        Me.Label42.Name = "Label42"
        Me.Label42.Padding = New System.Windows.Forms.Padding(0, 10, 0, 5)
        Me.Label42.Size = New System.Drawing.Size(95, 28)
        Me.Label42.TabIndex = 15
        Me.Label42.Text = "Subscribed Capital"
        '
        'TextBoxIn_good_standing
        '
        Me.TextBoxIn_good_standing.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxIn_good_standing.Location = New System.Drawing.Point(124, 51)
        Me.TextBoxIn_good_standing.MaxLength = 45
        Me.TextBoxIn_good_standing.Name = "TextBoxIn_good_standing"
        Me.TextBoxIn_good_standing.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxIn_good_standing.TabIndex = 16
        '
        'TextBoxSubscribedCapital
        '
        Me.TextBoxSubscribedCapital.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSubscribedCapital.Location = New System.Drawing.Point(124, 23)
        Me.TextBoxSubscribedCapital.MaxLength = 12
        Me.TextBoxSubscribedCapital.Name = "TextBoxSubscribedCapital"
        Me.TextBoxSubscribedCapital.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxSubscribedCapital.TabIndex = 6
        Me.TextBoxSubscribedCapital.Text = "0.00"
        Me.TextBoxSubscribedCapital.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label43.ForeColor = System.Drawing.Color.DimGray
        Me.Label43.Location = New System.Drawing.Point(23, 48)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(95, 27)
        Me.Label43.TabIndex = 17
        Me.Label43.Text = "In Good Standing"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label44.ForeColor = System.Drawing.Color.DimGray
        Me.Label44.Location = New System.Drawing.Point(23, 75)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(95, 27)
        Me.Label44.TabIndex = 18
        Me.Label44.Text = "Voting Right"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxVoting_right
        '
        Me.TextBoxVoting_right.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxVoting_right.Location = New System.Drawing.Point(124, 78)
        Me.TextBoxVoting_right.MaxLength = 45
        Me.TextBoxVoting_right.Name = "TextBoxVoting_right"
        Me.TextBoxVoting_right.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxVoting_right.TabIndex = 19
        '
        'TabPageOtherInfo
        '
        Me.TabPageOtherInfo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageOtherInfo.Controls.Add(Me.TableLayoutPanelOther)
        Me.TabPageOtherInfo.Location = New System.Drawing.Point(4, 32)
        Me.TabPageOtherInfo.Name = "TabPageOtherInfo"
        Me.TabPageOtherInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOtherInfo.Size = New System.Drawing.Size(704, 356)
        Me.TabPageOtherInfo.TabIndex = 6
        Me.TabPageOtherInfo.Text = "Other Info"
        Me.TabPageOtherInfo.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelOther
        '
        Me.TableLayoutPanelOther.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelOther.ColumnCount = 6
        Me.TableLayoutPanelOther.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelOther.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelOther.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelOther.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 99.0!))
        Me.TableLayoutPanelOther.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 195.0!))
        Me.TableLayoutPanelOther.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelOther.Controls.Add(Me.Label37, 1, 1)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxAtmNumber, 2, 1)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxCreatedby, 2, 13)
        Me.TableLayoutPanelOther.Controls.Add(Me.DateTimePickerLastUpdate, 2, 12)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label40, 1, 13)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label39, 1, 12)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label50, 3, 1)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label51, 3, 2)
        Me.TableLayoutPanelOther.Controls.Add(Me.DateTimePickerDateClosed, 4, 1)
        Me.TableLayoutPanelOther.Controls.Add(Me.DateTimePickerDateChangeStatus, 4, 2)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxSSSNumber, 2, 2)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label8, 1, 2)
        Me.TableLayoutPanelOther.Controls.Add(Me.CheckBoxWithVehicle, 4, 6)
        Me.TableLayoutPanelOther.Controls.Add(Me.CheckBoxExcluded, 4, 7)
        Me.TableLayoutPanelOther.Controls.Add(Me.CheckBoxDamayanMember, 4, 8)
        Me.TableLayoutPanelOther.Controls.Add(Me.CheckBoxHealthCare, 4, 9)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxPasspordID, 2, 6)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxPhilHealth, 2, 3)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label41, 1, 6)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxPagIBIG, 2, 4)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label33, 1, 3)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label53, 1, 4)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxPassword, 4, 10)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label6, 3, 10)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label54, 1, 7)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label55, 1, 8)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label56, 1, 9)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label57, 1, 10)
        Me.TableLayoutPanelOther.Controls.Add(Me.DateTimePickerDateCreated, 4, 12)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label38, 3, 12)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxDriversLicense, 2, 7)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxPNP, 2, 8)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxPoliceClearance, 2, 9)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxPostalID, 2, 10)
        Me.TableLayoutPanelOther.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelOther.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelOther.Name = "TableLayoutPanelOther"
        Me.TableLayoutPanelOther.RowCount = 15
        Me.TableLayoutPanelOther.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelOther.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelOther.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelOther.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelOther.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelOther.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelOther.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelOther.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelOther.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelOther.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelOther.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelOther.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelOther.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelOther.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelOther.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelOther.Size = New System.Drawing.Size(698, 350)
        Me.TableLayoutPanelOther.TabIndex = 0
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label37.ForeColor = System.Drawing.Color.DimGray
        Me.Label37.Location = New System.Drawing.Point(23, 20)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(94, 27)
        Me.Label37.TabIndex = 0
        Me.Label37.Text = "ATM Number"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxAtmNumber
        '
        Me.TextBoxAtmNumber.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxAtmNumber.Location = New System.Drawing.Point(123, 23)
        Me.TextBoxAtmNumber.MaxLength = 16
        Me.TextBoxAtmNumber.Name = "TextBoxAtmNumber"
        Me.TextBoxAtmNumber.Size = New System.Drawing.Size(200, 21)
        Me.TextBoxAtmNumber.TabIndex = 6
        '
        'TextBoxCreatedby
        '
        Me.TextBoxCreatedby.BackColor = System.Drawing.Color.White
        Me.TextBoxCreatedby.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCreatedby.Location = New System.Drawing.Point(123, 312)
        Me.TextBoxCreatedby.MaxLength = 30
        Me.TextBoxCreatedby.Name = "TextBoxCreatedby"
        Me.TextBoxCreatedby.ReadOnly = True
        Me.TextBoxCreatedby.Size = New System.Drawing.Size(200, 21)
        Me.TextBoxCreatedby.TabIndex = 9
        '
        'DateTimePickerLastUpdate
        '
        Me.DateTimePickerLastUpdate.CalendarFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerLastUpdate.CustomFormat = "MM/dd/yyyy hh:mm tt"
        Me.DateTimePickerLastUpdate.Enabled = False
        Me.DateTimePickerLastUpdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerLastUpdate.Location = New System.Drawing.Point(123, 286)
        Me.DateTimePickerLastUpdate.Name = "DateTimePickerLastUpdate"
        Me.DateTimePickerLastUpdate.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePickerLastUpdate.TabIndex = 13
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label40.ForeColor = System.Drawing.Color.DimGray
        Me.Label40.Location = New System.Drawing.Point(23, 309)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(94, 27)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "Created by"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.ForeColor = System.Drawing.Color.DimGray
        Me.Label39.Location = New System.Drawing.Point(23, 283)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(94, 26)
        Me.Label39.TabIndex = 2
        Me.Label39.Text = "Last Update"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label50.ForeColor = System.Drawing.Color.DimGray
        Me.Label50.Location = New System.Drawing.Point(387, 20)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(93, 27)
        Me.Label50.TabIndex = 23
        Me.Label50.Text = "Date Closed"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label51.ForeColor = System.Drawing.Color.DimGray
        Me.Label51.Location = New System.Drawing.Point(387, 47)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(93, 27)
        Me.Label51.TabIndex = 24
        Me.Label51.Text = "Date of Change Status"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateTimePickerDateClosed
        '
        Me.DateTimePickerDateClosed.CalendarFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerDateClosed.CustomFormat = "MMM-dd-yyyy"
        Me.DateTimePickerDateClosed.Enabled = False
        Me.DateTimePickerDateClosed.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerDateClosed.Location = New System.Drawing.Point(486, 23)
        Me.DateTimePickerDateClosed.Name = "DateTimePickerDateClosed"
        Me.DateTimePickerDateClosed.Size = New System.Drawing.Size(189, 20)
        Me.DateTimePickerDateClosed.TabIndex = 25
        '
        'DateTimePickerDateChangeStatus
        '
        Me.DateTimePickerDateChangeStatus.CustomFormat = "MMM-dd-yyyy"
        Me.DateTimePickerDateChangeStatus.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerDateChangeStatus.Location = New System.Drawing.Point(486, 50)
        Me.DateTimePickerDateChangeStatus.Name = "DateTimePickerDateChangeStatus"
        Me.DateTimePickerDateChangeStatus.Size = New System.Drawing.Size(189, 20)
        Me.DateTimePickerDateChangeStatus.TabIndex = 26
        '
        'TextBoxSSSNumber
        '
        Me.TextBoxSSSNumber.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSSSNumber.Location = New System.Drawing.Point(123, 50)
        Me.TextBoxSSSNumber.MaxLength = 45
        Me.TextBoxSSSNumber.Name = "TextBoxSSSNumber"
        Me.TextBoxSSSNumber.Size = New System.Drawing.Size(200, 21)
        Me.TextBoxSSSNumber.TabIndex = 21
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(23, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 27)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "SSS Number"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBoxWithVehicle
        '
        Me.CheckBoxWithVehicle.AutoSize = True
        Me.CheckBoxWithVehicle.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBoxWithVehicle.ForeColor = System.Drawing.Color.DimGray
        Me.CheckBoxWithVehicle.Location = New System.Drawing.Point(486, 131)
        Me.CheckBoxWithVehicle.Name = "CheckBoxWithVehicle"
        Me.CheckBoxWithVehicle.Size = New System.Drawing.Size(84, 17)
        Me.CheckBoxWithVehicle.TabIndex = 10
        Me.CheckBoxWithVehicle.Text = "With Vehicle"
        Me.CheckBoxWithVehicle.UseVisualStyleBackColor = True
        '
        'CheckBoxExcluded
        '
        Me.CheckBoxExcluded.AutoSize = True
        Me.CheckBoxExcluded.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBoxExcluded.ForeColor = System.Drawing.Color.DimGray
        Me.CheckBoxExcluded.Location = New System.Drawing.Point(486, 158)
        Me.CheckBoxExcluded.Name = "CheckBoxExcluded"
        Me.CheckBoxExcluded.Size = New System.Drawing.Size(68, 17)
        Me.CheckBoxExcluded.TabIndex = 11
        Me.CheckBoxExcluded.Text = "Excluded"
        Me.CheckBoxExcluded.UseVisualStyleBackColor = True
        '
        'CheckBoxDamayanMember
        '
        Me.CheckBoxDamayanMember.AutoSize = True
        Me.CheckBoxDamayanMember.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBoxDamayanMember.ForeColor = System.Drawing.Color.DimGray
        Me.CheckBoxDamayanMember.Location = New System.Drawing.Point(486, 185)
        Me.CheckBoxDamayanMember.Name = "CheckBoxDamayanMember"
        Me.CheckBoxDamayanMember.Size = New System.Drawing.Size(110, 17)
        Me.CheckBoxDamayanMember.TabIndex = 14
        Me.CheckBoxDamayanMember.Text = "Damayan Member"
        Me.CheckBoxDamayanMember.UseVisualStyleBackColor = True
        '
        'CheckBoxHealthCare
        '
        Me.CheckBoxHealthCare.AutoSize = True
        Me.CheckBoxHealthCare.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBoxHealthCare.ForeColor = System.Drawing.Color.DimGray
        Me.CheckBoxHealthCare.Location = New System.Drawing.Point(486, 212)
        Me.CheckBoxHealthCare.Name = "CheckBoxHealthCare"
        Me.CheckBoxHealthCare.Size = New System.Drawing.Size(80, 17)
        Me.CheckBoxHealthCare.TabIndex = 27
        Me.CheckBoxHealthCare.Text = "Health Care"
        Me.CheckBoxHealthCare.UseVisualStyleBackColor = True
        '
        'TextBoxPasspordID
        '
        Me.TextBoxPasspordID.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPasspordID.Location = New System.Drawing.Point(123, 131)
        Me.TextBoxPasspordID.MaxLength = 45
        Me.TextBoxPasspordID.Name = "TextBoxPasspordID"
        Me.TextBoxPasspordID.Size = New System.Drawing.Size(200, 21)
        Me.TextBoxPasspordID.TabIndex = 22
        '
        'TextBoxPhilHealth
        '
        Me.TextBoxPhilHealth.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPhilHealth.Location = New System.Drawing.Point(123, 77)
        Me.TextBoxPhilHealth.MaxLength = 45
        Me.TextBoxPhilHealth.Name = "TextBoxPhilHealth"
        Me.TextBoxPhilHealth.Size = New System.Drawing.Size(200, 21)
        Me.TextBoxPhilHealth.TabIndex = 28
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label41.ForeColor = System.Drawing.Color.DimGray
        Me.Label41.Location = New System.Drawing.Point(23, 128)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(94, 27)
        Me.Label41.TabIndex = 18
        Me.Label41.Text = "Passport ID"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxPagIBIG
        '
        Me.TextBoxPagIBIG.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPagIBIG.Location = New System.Drawing.Point(123, 104)
        Me.TextBoxPagIBIG.MaxLength = 45
        Me.TextBoxPagIBIG.Name = "TextBoxPagIBIG"
        Me.TextBoxPagIBIG.Size = New System.Drawing.Size(200, 21)
        Me.TextBoxPagIBIG.TabIndex = 31
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.ForeColor = System.Drawing.Color.DimGray
        Me.Label33.Location = New System.Drawing.Point(23, 74)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(94, 27)
        Me.Label33.TabIndex = 29
        Me.Label33.Text = "Philhealth"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label53.ForeColor = System.Drawing.Color.DimGray
        Me.Label53.Location = New System.Drawing.Point(23, 101)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(94, 27)
        Me.Label53.TabIndex = 30
        Me.Label53.Text = "Pag-IBIG"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxPassword
        '
        Me.TextBoxPassword.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPassword.Location = New System.Drawing.Point(486, 239)
        Me.TextBoxPassword.MaxLength = 20
        Me.TextBoxPassword.Name = "TextBoxPassword"
        Me.TextBoxPassword.Size = New System.Drawing.Size(189, 21)
        Me.TextBoxPassword.TabIndex = 19
        Me.TextBoxPassword.Text = "1234"
        Me.TextBoxPassword.UseSystemPasswordChar = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.ForeColor = System.Drawing.Color.DimGray
        Me.Label6.Location = New System.Drawing.Point(387, 236)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 27)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Password"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label54.ForeColor = System.Drawing.Color.DimGray
        Me.Label54.Location = New System.Drawing.Point(23, 155)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(94, 27)
        Me.Label54.TabIndex = 32
        Me.Label54.Text = "Driver's License"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label55.ForeColor = System.Drawing.Color.DimGray
        Me.Label55.Location = New System.Drawing.Point(23, 182)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(94, 27)
        Me.Label55.TabIndex = 33
        Me.Label55.Text = "PNP"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label56.ForeColor = System.Drawing.Color.DimGray
        Me.Label56.Location = New System.Drawing.Point(23, 209)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(94, 27)
        Me.Label56.TabIndex = 34
        Me.Label56.Text = "Police Clearance"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label57.ForeColor = System.Drawing.Color.DimGray
        Me.Label57.Location = New System.Drawing.Point(23, 236)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(94, 27)
        Me.Label57.TabIndex = 35
        Me.Label57.Text = "Postal ID"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateTimePickerDateCreated
        '
        Me.DateTimePickerDateCreated.CalendarFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePickerDateCreated.CustomFormat = "MMM-dd-yyyy"
        Me.DateTimePickerDateCreated.Enabled = False
        Me.DateTimePickerDateCreated.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerDateCreated.Location = New System.Drawing.Point(486, 286)
        Me.DateTimePickerDateCreated.Name = "DateTimePickerDateCreated"
        Me.DateTimePickerDateCreated.Size = New System.Drawing.Size(189, 20)
        Me.DateTimePickerDateCreated.TabIndex = 12
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.DimGray
        Me.Label38.Location = New System.Drawing.Point(387, 283)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(70, 13)
        Me.Label38.TabIndex = 1
        Me.Label38.Text = "Date Created"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxDriversLicense
        '
        Me.TextBoxDriversLicense.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxDriversLicense.Location = New System.Drawing.Point(123, 158)
        Me.TextBoxDriversLicense.MaxLength = 45
        Me.TextBoxDriversLicense.Name = "TextBoxDriversLicense"
        Me.TextBoxDriversLicense.Size = New System.Drawing.Size(200, 21)
        Me.TextBoxDriversLicense.TabIndex = 36
        '
        'TextBoxPNP
        '
        Me.TextBoxPNP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPNP.Location = New System.Drawing.Point(123, 185)
        Me.TextBoxPNP.MaxLength = 45
        Me.TextBoxPNP.Name = "TextBoxPNP"
        Me.TextBoxPNP.Size = New System.Drawing.Size(200, 21)
        Me.TextBoxPNP.TabIndex = 37
        '
        'TextBoxPoliceClearance
        '
        Me.TextBoxPoliceClearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPoliceClearance.Location = New System.Drawing.Point(123, 212)
        Me.TextBoxPoliceClearance.MaxLength = 45
        Me.TextBoxPoliceClearance.Name = "TextBoxPoliceClearance"
        Me.TextBoxPoliceClearance.Size = New System.Drawing.Size(200, 21)
        Me.TextBoxPoliceClearance.TabIndex = 38
        '
        'TextBoxPostalID
        '
        Me.TextBoxPostalID.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPostalID.Location = New System.Drawing.Point(123, 239)
        Me.TextBoxPostalID.MaxLength = 45
        Me.TextBoxPostalID.Name = "TextBoxPostalID"
        Me.TextBoxPostalID.Size = New System.Drawing.Size(200, 21)
        Me.TextBoxPostalID.TabIndex = 39
        '
        'TableLayoutPanelPicture
        '
        Me.TableLayoutPanelPicture.AutoSize = True
        Me.TableLayoutPanelPicture.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelPicture.ColumnCount = 2
        Me.TableLayoutPanelPicture.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelPicture.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanelPicture.Controls.Add(Me.PictureBoxClient, 0, 0)
        Me.TableLayoutPanelPicture.Controls.Add(Me.ButtonBrowsePicture, 0, 2)
        Me.TableLayoutPanelPicture.Controls.Add(Me.PictureBoxSignature, 0, 3)
        Me.TableLayoutPanelPicture.Controls.Add(Me.ButtonBrowseSignature, 0, 4)
        Me.TableLayoutPanelPicture.Controls.Add(Me.ButtonClearPicture, 1, 2)
        Me.TableLayoutPanelPicture.Controls.Add(Me.ButtonClearSignature, 1, 4)
        Me.TableLayoutPanelPicture.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelPicture.Location = New System.Drawing.Point(718, 0)
        Me.TableLayoutPanelPicture.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelPicture.Name = "TableLayoutPanelPicture"
        Me.TableLayoutPanelPicture.RowCount = 5
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 134.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanelPicture.Size = New System.Drawing.Size(222, 392)
        Me.TableLayoutPanelPicture.TabIndex = 12
        '
        'PictureBoxClient
        '
        Me.PictureBoxClient.BackColor = System.Drawing.Color.White
        Me.PictureBoxClient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanelPicture.SetColumnSpan(Me.PictureBoxClient, 2)
        Me.PictureBoxClient.Location = New System.Drawing.Point(3, 3)
        Me.PictureBoxClient.Name = "PictureBoxClient"
        Me.PictureBoxClient.Size = New System.Drawing.Size(126, 128)
        Me.PictureBoxClient.TabIndex = 10
        Me.PictureBoxClient.TabStop = False
        '
        'ButtonBrowsePicture
        '
        Me.ButtonBrowsePicture.Location = New System.Drawing.Point(3, 198)
        Me.ButtonBrowsePicture.Name = "ButtonBrowsePicture"
        Me.ButtonBrowsePicture.Size = New System.Drawing.Size(105, 23)
        Me.ButtonBrowsePicture.TabIndex = 12
        Me.ButtonBrowsePicture.TabStop = False
        Me.ButtonBrowsePicture.Text = "Browse Picture"
        Me.ButtonBrowsePicture.UseVisualStyleBackColor = True
        '
        'PictureBoxSignature
        '
        Me.PictureBoxSignature.BackColor = System.Drawing.Color.White
        Me.PictureBoxSignature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanelPicture.SetColumnSpan(Me.PictureBoxSignature, 2)
        Me.PictureBoxSignature.Location = New System.Drawing.Point(3, 227)
        Me.PictureBoxSignature.Name = "PictureBoxSignature"
        Me.PictureBoxSignature.Size = New System.Drawing.Size(214, 128)
        Me.PictureBoxSignature.TabIndex = 12
        Me.PictureBoxSignature.TabStop = False
        '
        'ButtonBrowseSignature
        '
        Me.ButtonBrowseSignature.Location = New System.Drawing.Point(3, 361)
        Me.ButtonBrowseSignature.Name = "ButtonBrowseSignature"
        Me.ButtonBrowseSignature.Size = New System.Drawing.Size(105, 23)
        Me.ButtonBrowseSignature.TabIndex = 13
        Me.ButtonBrowseSignature.TabStop = False
        Me.ButtonBrowseSignature.Text = "Browse Signature"
        Me.ButtonBrowseSignature.UseVisualStyleBackColor = True
        '
        'ButtonClearPicture
        '
        Me.ButtonClearPicture.Location = New System.Drawing.Point(114, 198)
        Me.ButtonClearPicture.Name = "ButtonClearPicture"
        Me.ButtonClearPicture.Size = New System.Drawing.Size(105, 23)
        Me.ButtonClearPicture.TabIndex = 13
        Me.ButtonClearPicture.TabStop = False
        Me.ButtonClearPicture.Text = "Clear"
        Me.ButtonClearPicture.UseVisualStyleBackColor = True
        '
        'ButtonClearSignature
        '
        Me.ButtonClearSignature.Location = New System.Drawing.Point(114, 361)
        Me.ButtonClearSignature.Name = "ButtonClearSignature"
        Me.ButtonClearSignature.Size = New System.Drawing.Size(105, 23)
        Me.ButtonClearSignature.TabIndex = 14
        Me.ButtonClearSignature.TabStop = False
        Me.ButtonClearSignature.Text = "Clear"
        Me.ButtonClearSignature.UseVisualStyleBackColor = True
        '
        'ButtonViewImage
        '
        Me.ButtonViewImage.Location = New System.Drawing.Point(721, 395)
        Me.ButtonViewImage.Name = "ButtonViewImage"
        Me.ButtonViewImage.Size = New System.Drawing.Size(126, 28)
        Me.ButtonViewImage.TabIndex = 13
        Me.ButtonViewImage.Text = "Enlarge Signature"
        Me.ButtonViewImage.UseVisualStyleBackColor = True
        '
        'ButtonShowImages
        '
        Me.ButtonShowImages.Location = New System.Drawing.Point(721, 429)
        Me.ButtonShowImages.Name = "ButtonShowImages"
        Me.ButtonShowImages.Size = New System.Drawing.Size(126, 28)
        Me.ButtonShowImages.TabIndex = 16
        Me.ButtonShowImages.Text = "Show Images"
        Me.ButtonShowImages.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.AutoSize = True
        Me.TableLayoutPanel9.ColumnCount = 5
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.24657!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.75343!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Label3, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Label4, 2, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.TextBoxClientCodeHeader, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TextBoxClientNameHeader, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.LabelClosedAccount, 3, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 35)
        Me.TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 2
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(940, 60)
        Me.TableLayoutPanel9.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 40)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Account Number"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(257, 40)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Name"
        '
        'TextBoxClientCodeHeader
        '
        Me.TextBoxClientCodeHeader.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxClientCodeHeader.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxClientCodeHeader.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientCodeHeader.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBoxClientCodeHeader.Location = New System.Drawing.Point(23, 6)
        Me.TextBoxClientCodeHeader.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBoxClientCodeHeader.Name = "TextBoxClientCodeHeader"
        Me.TextBoxClientCodeHeader.ReadOnly = True
        Me.TextBoxClientCodeHeader.Size = New System.Drawing.Size(210, 28)
        Me.TextBoxClientCodeHeader.TabIndex = 2
        '
        'TextBoxClientNameHeader
        '
        Me.TextBoxClientNameHeader.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxClientNameHeader.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxClientNameHeader.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientNameHeader.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBoxClientNameHeader.Location = New System.Drawing.Point(261, 6)
        Me.TextBoxClientNameHeader.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBoxClientNameHeader.Name = "TextBoxClientNameHeader"
        Me.TextBoxClientNameHeader.ReadOnly = True
        Me.TextBoxClientNameHeader.Size = New System.Drawing.Size(422, 28)
        Me.TextBoxClientNameHeader.TabIndex = 3
        '
        'LabelClosedAccount
        '
        Me.LabelClosedAccount.AutoSize = True
        Me.LabelClosedAccount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelClosedAccount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelClosedAccount.ForeColor = System.Drawing.Color.Black
        Me.LabelClosedAccount.Location = New System.Drawing.Point(717, 0)
        Me.LabelClosedAccount.Name = "LabelClosedAccount"
        Me.LabelClosedAccount.Size = New System.Drawing.Size(194, 40)
        Me.LabelClosedAccount.TabIndex = 4
        Me.LabelClosedAccount.Text = "ACTIVE"
        Me.LabelClosedAccount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.AutoSize = True
        Me.TableLayoutPanel8.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel8.ColumnCount = 3
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.TextBoxClientCodeHead, 1, 0)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel8.TabIndex = 0
        '
        'TextBoxClientCodeHead
        '
        Me.TextBoxClientCodeHead.BackColor = System.Drawing.Color.White
        Me.TextBoxClientCodeHead.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxClientCodeHead.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientCodeHead.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBoxClientCodeHead.Location = New System.Drawing.Point(26, 7)
        Me.TextBoxClientCodeHead.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBoxClientCodeHead.Name = "TextBoxClientCodeHead"
        Me.TextBoxClientCodeHead.ReadOnly = True
        Me.TextBoxClientCodeHead.Size = New System.Drawing.Size(120, 16)
        Me.TextBoxClientCodeHead.TabIndex = 2
        Me.TextBoxClientCodeHead.TabStop = False
        '
        'TextBoxClientNameHead
        '
        Me.TextBoxClientNameHead.BackColor = System.Drawing.Color.White
        Me.TextBoxClientNameHead.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxClientNameHead.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientNameHead.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBoxClientNameHead.Location = New System.Drawing.Point(155, 7)
        Me.TextBoxClientNameHead.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBoxClientNameHead.Name = "TextBoxClientNameHead"
        Me.TextBoxClientNameHead.ReadOnly = True
        Me.TextBoxClientNameHead.Size = New System.Drawing.Size(328, 16)
        Me.TextBoxClientNameHead.TabIndex = 3
        Me.TextBoxClientNameHead.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "client_code"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Account Number"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "account_name"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Account Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "idclient"
        Me.DataGridViewTextBoxColumn3.HeaderText = "idclient"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'frmClient
        '
        Me.AcceptButton = Me.ButtonSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(944, 621)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmClient"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Client File"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageGeneral.ResumeLayout(False)
        Me.TabPageGeneral.PerformLayout()
        Me.TableLayoutPanelGeneral.ResumeLayout(False)
        Me.TableLayoutPanelGeneral.PerformLayout()
        Me.TabPagePersonal.ResumeLayout(False)
        Me.TabPagePersonal.PerformLayout()
        Me.TableLayoutPanelPersonal.ResumeLayout(False)
        Me.TableLayoutPanelPersonal.PerformLayout()
        Me.TabPageAddress.ResumeLayout(False)
        Me.TableLayoutPanelAddress.ResumeLayout(False)
        Me.TableLayoutPanelAddress.PerformLayout()
        Me.TabPageBusiness.ResumeLayout(False)
        Me.TableLayoutPanelBusiness.ResumeLayout(False)
        Me.TableLayoutPanelBusiness.PerformLayout()
        Me.TabPageContactNumbers.ResumeLayout(False)
        Me.TableLayoutPanelContact.ResumeLayout(False)
        Me.TableLayoutPanelContact.PerformLayout()
        Me.TabPageBeneficiary.ResumeLayout(False)
        Me.TableLayoutPanelBeneficiary.ResumeLayout(False)
        Me.TableLayoutPanelBeneficiary.PerformLayout()
        CType(Me.DataGridViewBeneficiary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorBeneficiary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorBeneficiary.ResumeLayout(False)
        Me.BindingNavigatorBeneficiary.PerformLayout()
        Me.TabPageSubscription.ResumeLayout(False)
        Me.TableLayoutPanelSubscription.ResumeLayout(False)
        Me.TableLayoutPanelSubscription.PerformLayout()
        Me.TabPageOtherInfo.ResumeLayout(False)
        Me.TableLayoutPanelOther.ResumeLayout(False)
        Me.TableLayoutPanelOther.PerformLayout()
        Me.TableLayoutPanelPicture.ResumeLayout(False)
        CType(Me.PictureBoxClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
