Partial Class frmComputerRegistration4

    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBoxEmail = New System.Windows.Forms.TextBox
        Me.TextBoxClientCode = New System.Windows.Forms.TextBox
        Me.TextBoxAccountName = New System.Windows.Forms.TextBox
        Me.TextBoxComputerID = New System.Windows.Forms.TextBox
        Me.TextBoxComputerName = New System.Windows.Forms.TextBox
        Me.TextBoxValidationCode = New System.Windows.Forms.TextBox
        Me.TextBoxFileLocation = New System.Windows.Forms.TextBox
        Me.ButtonValidateEmail = New System.Windows.Forms.Button
        Me.ButtonViewCustomerInfo = New System.Windows.Forms.Button
        Me.ButtonThisComputer = New System.Windows.Forms.Button
        Me.ButtonFileLocation = New System.Windows.Forms.Button
        Me.ButtonSubmit = New System.Windows.Forms.Button
        Me.ButtonActivate = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.lblStatus = New System.Windows.Forms.Label
        Me.DataGridViewInstallation = New System.Windows.Forms.DataGridView
        Me.selected = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.computerid = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.computer_name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.product_code = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.product_name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.valid_date = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.user_number = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.activation = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.valid_date_str = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.date_created = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.last_updated = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.idinstallation = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.activation_test = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BindingNavigatorIntallation = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.WebBrowser1 = New WebBrowser
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.DataGridViewInstallation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigatorIntallation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorIntallation.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigatorIntallation, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewInstallation, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblStatus, 0, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 215.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(860, 560)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.DimGray
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.TabIndex = 0
        Me.LabelTitle.Text = "Computer Registration"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxEmail, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonValidateEmail, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxClientCode, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxAccountName, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonViewCustomerInfo, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxComputerID, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxComputerName, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonThisComputer, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxValidationCode, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxFileLocation, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonFileLocation, 2, 6)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 7
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Email"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxEmail
        '
        Me.TextBoxEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxEmail.Name = "TextBoxEmail"
        Me.TextBoxEmail.TabIndex = 2
        '
        'ButtonValidateEmail
        '
        Me.ButtonValidateEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonValidateEmail.Name = "ButtonValidateEmail"
        Me.ButtonValidateEmail.TabIndex = 3
        Me.ButtonValidateEmail.Text = "Validate Email"
        Me.ButtonValidateEmail.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Client Code"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxClientCode
        '
        Me.TextBoxClientCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxClientCode.Name = "TextBoxClientCode"
        Me.TextBoxClientCode.TabIndex = 4
        Me.TextBoxClientCode.ReadOnly = True
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Account Name"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxAccountName
        '
        Me.TextBoxAccountName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxAccountName.Name = "TextBoxAccountName"
        Me.TextBoxAccountName.TabIndex = 5
        Me.TextBoxAccountName.ReadOnly = True
        '
        'ButtonViewCustomerInfo
        '
        Me.ButtonViewCustomerInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonViewCustomerInfo.Name = "ButtonViewCustomerInfo"
        Me.ButtonViewCustomerInfo.TabIndex = 6
        Me.ButtonViewCustomerInfo.Text = "Customer Info"
        Me.ButtonViewCustomerInfo.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Computer ID"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxComputerID
        '
        Me.TextBoxComputerID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxComputerID.Name = "TextBoxComputerID"
        Me.TextBoxComputerID.TabIndex = 7
        Me.TextBoxComputerID.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Computer Name"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxComputerName
        '
        Me.TextBoxComputerName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxComputerName.Name = "TextBoxComputerName"
        Me.TextBoxComputerName.TabIndex = 8
        Me.TextBoxComputerName.ReadOnly = True
        '
        'ButtonThisComputer
        '
        Me.ButtonThisComputer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonThisComputer.Name = "ButtonThisComputer"
        Me.ButtonThisComputer.TabIndex = 9
        Me.ButtonThisComputer.Text = "This Computer"
        Me.ButtonThisComputer.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Validation Code"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxValidationCode
        '
        Me.TextBoxValidationCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxValidationCode.Name = "TextBoxValidationCode"
        Me.TextBoxValidationCode.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "File Location"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBoxFileLocation
        '
        Me.TextBoxFileLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxFileLocation.Name = "TextBoxFileLocation"
        Me.TextBoxFileLocation.TabIndex = 11
        Me.TextBoxFileLocation.ReadOnly = True
        '
        'ButtonFileLocation
        '
        Me.ButtonFileLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonFileLocation.Name = "ButtonFileLocation"
        Me.ButtonFileLocation.TabIndex = 12
        Me.ButtonFileLocation.Text = "Browse..."
        Me.ButtonFileLocation.UseVisualStyleBackColor = True
        '
        'BindingNavigatorIntallation
        '
        Me.BindingNavigatorIntallation.AddNewItem = Nothing
        Me.BindingNavigatorIntallation.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigatorIntallation.DeleteItem = Nothing
        Me.BindingNavigatorIntallation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigatorIntallation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2})
        Me.BindingNavigatorIntallation.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigatorIntallation.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigatorIntallation.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigatorIntallation.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigatorIntallation.Name = "BindingNavigatorIntallation"
        Me.BindingNavigatorIntallation.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigatorIntallation.TabIndex = 20
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.Text = "|<"
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.Text = "<"
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.Text = ">"
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.Text = ">|"
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        '
        'DataGridViewInstallation
        '
        Me.DataGridViewInstallation.AllowUserToAddRows = False
        Me.DataGridViewInstallation.AllowUserToDeleteRows = False
        Me.DataGridViewInstallation.AutoGenerateColumns = False
        Me.DataGridViewInstallation.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewInstallation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.selected, Me.computerid, Me.computer_name, Me.product_code, Me.product_name, Me.valid_date, Me.user_number, Me.activation, Me.valid_date_str, Me.date_created, Me.last_updated, Me.idinstallation, Me.activation_test})
        Me.DataGridViewInstallation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewInstallation.MultiSelect = False
        Me.DataGridViewInstallation.Name = "DataGridViewInstallation"
        Me.DataGridViewInstallation.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewInstallation.TabIndex = 21
        Me.selected.DataPropertyName = "selected"
        Me.selected.HeaderText = ""
        Me.selected.Name = "selected"
        Me.selected.Visible = False
        Me.computerid.DataPropertyName = "computerid"
        Me.computerid.HeaderText = "Computer ID"
        Me.computerid.Name = "computerid"
        Me.computerid.ReadOnly = True
        Me.computer_name.DataPropertyName = "computer_name"
        Me.computer_name.HeaderText = "Computer Name"
        Me.computer_name.Name = "computer_name"
        Me.computer_name.ReadOnly = True
        Me.product_code.DataPropertyName = "product_code"
        Me.product_code.HeaderText = "Product Code"
        Me.product_code.Name = "product_code"
        Me.product_code.ReadOnly = True
        Me.product_name.DataPropertyName = "product_name"
        Me.product_name.HeaderText = "Product"
        Me.product_name.Name = "product_name"
        Me.product_name.ReadOnly = True
        Me.valid_date.DataPropertyName = "valid_date"
        Me.valid_date.HeaderText = "Valid Until"
        Me.valid_date.Name = "valid_date"
        Me.valid_date.ReadOnly = True
        Me.user_number.DataPropertyName = "user_number"
        Me.user_number.HeaderText = "Users"
        Me.user_number.Name = "user_number"
        Me.user_number.ReadOnly = True
        Me.activation.DataPropertyName = "activation"
        Me.activation.HeaderText = "Activation"
        Me.activation.Name = "activation"
        Me.activation.ReadOnly = True
        Me.activation.Visible = False
        Me.valid_date_str.DataPropertyName = "valid_date_str"
        Me.valid_date_str.HeaderText = "valid_date_str"
        Me.valid_date_str.Name = "valid_date_str"
        Me.valid_date_str.ReadOnly = True
        Me.valid_date_str.Visible = False
        Me.date_created.DataPropertyName = "date_created"
        Me.date_created.HeaderText = "Created"
        Me.date_created.Name = "date_created"
        Me.date_created.ReadOnly = True
        Me.last_updated.DataPropertyName = "last_updated"
        Me.last_updated.HeaderText = "Updated"
        Me.last_updated.Name = "last_updated"
        Me.last_updated.ReadOnly = True
        Me.last_updated.Visible = False
        Me.idinstallation.DataPropertyName = "idinstallation"
        Me.idinstallation.HeaderText = "idinstallation"
        Me.idinstallation.Name = "idinstallation"
        Me.idinstallation.ReadOnly = True
        Me.idinstallation.Visible = False
        Me.activation_test.DataPropertyName = "activation_test"
        Me.activation_test.HeaderText = "activation_test"
        Me.activation_test.Name = "activation_test"
        Me.activation_test.ReadOnly = True
        Me.activation_test.Visible = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.TabIndex = 22
        Me.FlowLayoutPanel1.Controls.Add(Me.btnClose)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button1)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonActivate)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonSubmit)
        Me.FlowLayoutPanel1.Controls.Add(Me.WebBrowser1)
        Me.ButtonSubmit.Name = "ButtonSubmit"
        Me.ButtonSubmit.Size = New System.Drawing.Size(110, 29)
        Me.ButtonSubmit.Text = "Register"
        Me.ButtonSubmit.UseVisualStyleBackColor = True
        Me.ButtonActivate.Name = "ButtonActivate"
        Me.ButtonActivate.Size = New System.Drawing.Size(110, 29)
        Me.ButtonActivate.Text = "Activate"
        Me.ButtonActivate.UseVisualStyleBackColor = True
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 29)
        Me.Button1.Text = "Get Activation"
        Me.Button1.UseVisualStyleBackColor = True
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(110, 29)
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Text = ""
        '
        'frmComputerRegistration4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 580)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmComputerRegistration4"
        Me.Text = "Computer Registration"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.DataGridViewInstallation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorIntallation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorIntallation.ResumeLayout(False)
        Me.BindingNavigatorIntallation.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel

End Class
