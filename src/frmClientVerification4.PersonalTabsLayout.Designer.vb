Partial Class frmClientVerification4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()

        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'Label20
        '
        Label20.Location = New System.Drawing.Point(23, 20)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(105, 20)
        Label20.TabIndex = 1
        Label20.Text = "Street"
        Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Label21.AutoSize = True
        Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Label21.ForeColor = System.Drawing.Color.DimGray
        Label21.Location = New System.Drawing.Point(23, 40)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(105, 20)
        Label21.TabIndex = 2
        Label21.Text = "Town/Village"
        Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Label22.AutoSize = True
        Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Label22.ForeColor = System.Drawing.Color.DimGray
        Label22.Location = New System.Drawing.Point(23, 60)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(105, 20)
        Label22.TabIndex = 3
        Label22.Text = "City/Province"
        Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Label23.AutoSize = True
        Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Label23.ForeColor = System.Drawing.Color.DimGray
        Label23.Location = New System.Drawing.Point(23, 80)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(105, 20)
        Label23.TabIndex = 4
        Label23.Text = "Country"
        Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Label24.AutoSize = True
        Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Label24.ForeColor = System.Drawing.Color.DimGray
        Label24.Location = New System.Drawing.Point(23, 100)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(105, 20)
        Label24.TabIndex = 5
        Label24.Text = "Zip code"
        Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxStreet
        '
        Me.TextBoxStreet.BackColor = System.Drawing.Color.White
        Me.TextBoxStreet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxStreet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxStreet.ForeColor = System.Drawing.Color.Black
        Me.TextBoxStreet.Location = New System.Drawing.Point(131, 20)
        Me.TextBoxStreet.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxStreet.MaxLength = 30
        Me.TextBoxStreet.Name = "TextBoxStreet"
        Me.TextBoxStreet.ReadOnly = True
        Me.TextBoxStreet.Size = New System.Drawing.Size(478, 21)
        Me.TextBoxStreet.TabIndex = 6
        '
        'TextBoxTown
        '
        Me.TextBoxTown.BackColor = System.Drawing.Color.White
        Me.TextBoxTown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxTown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTown.ForeColor = System.Drawing.Color.Black
        Me.TextBoxTown.Location = New System.Drawing.Point(131, 40)
        Me.TextBoxTown.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxTown.MaxLength = 30
        Me.TextBoxTown.Name = "TextBoxTown"
        Me.TextBoxTown.ReadOnly = True
        Me.TextBoxTown.Size = New System.Drawing.Size(478, 21)
        Me.TextBoxTown.TabIndex = 7
        '
        'TextBoxCity
        '
        Me.TextBoxCity.BackColor = System.Drawing.Color.White
        Me.TextBoxCity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxCity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCity.ForeColor = System.Drawing.Color.Black
        Me.TextBoxCity.Location = New System.Drawing.Point(131, 60)
        Me.TextBoxCity.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxCity.MaxLength = 30
        Me.TextBoxCity.Name = "TextBoxCity"
        Me.TextBoxCity.ReadOnly = True
        Me.TextBoxCity.Size = New System.Drawing.Size(478, 21)
        Me.TextBoxCity.TabIndex = 8
        '
        'TextBoxCountry
        '
        Me.TextBoxCountry.BackColor = System.Drawing.Color.White
        Me.TextBoxCountry.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCountry.ForeColor = System.Drawing.Color.Black
        Me.TextBoxCountry.Location = New System.Drawing.Point(131, 80)
        Me.TextBoxCountry.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxCountry.MaxLength = 30
        Me.TextBoxCountry.Name = "TextBoxCountry"
        Me.TextBoxCountry.ReadOnly = True
        Me.TextBoxCountry.Size = New System.Drawing.Size(478, 21)
        Me.TextBoxCountry.TabIndex = 9
        '
        'TextBoxZipcode
        '
        Me.TextBoxZipcode.BackColor = System.Drawing.Color.White
        Me.TextBoxZipcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxZipcode.ForeColor = System.Drawing.Color.Black
        Me.TextBoxZipcode.Location = New System.Drawing.Point(131, 100)
        Me.TextBoxZipcode.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxZipcode.MaxLength = 10
        Me.TextBoxZipcode.Name = "TextBoxZipcode"
        Me.TextBoxZipcode.ReadOnly = True
        Me.TextBoxZipcode.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxZipcode.TabIndex = 10
        '
        'TabPageBeneficiary
        '
        Me.TabPageBeneficiary.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageBeneficiary.Controls.Add(Me.TableLayoutPanelBeneficiary)
        Me.TabPageBeneficiary.Location = New System.Drawing.Point(4, 34)
        Me.TabPageBeneficiary.Name = "TabPageBeneficiary"
        Me.TabPageBeneficiary.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBeneficiary.Size = New System.Drawing.Size(871, 388)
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
        Me.TableLayoutPanelBeneficiary.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanelBeneficiary.Controls.Add(Me.BindingNavigatorBeneficiary, 1, 2)
        Me.TableLayoutPanelBeneficiary.Controls.Add(Me.DataGridViewBeneficiary, 1, 1)
        Me.TableLayoutPanelBeneficiary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelBeneficiary.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelBeneficiary.Name = "TableLayoutPanelBeneficiary"
        Me.TableLayoutPanelBeneficiary.RowCount = 4
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelBeneficiary.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanelBeneficiary.Size = New System.Drawing.Size(865, 382)
        Me.TableLayoutPanelBeneficiary.TabIndex = 0
        '
        'BindingNavigatorBeneficiary
        '
        Me.BindingNavigatorBeneficiary.AddNewItem = Nothing
        Me.BindingNavigatorBeneficiary.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorBeneficiary.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigatorBeneficiary.DeleteItem = Nothing
        Me.BindingNavigatorBeneficiary.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigatorBeneficiary.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator2})
        Me.BindingNavigatorBeneficiary.Location = New System.Drawing.Point(20, 349)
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
        'DataGridViewBeneficiary
        '
        Me.DataGridViewBeneficiary.AllowUserToAddRows = False
        Me.DataGridViewBeneficiary.AllowUserToDeleteRows = False
        Me.DataGridViewBeneficiary.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewBeneficiary.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.DataGridViewBeneficiary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBeneficiary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.name_loan, Me.relation, Me.date_entered, Me.user_name, Me.idusers, Me.idbeneficiary, Me.idclient_loan})
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewBeneficiary.DefaultCellStyle = DataGridViewCellStyle39
        Me.DataGridViewBeneficiary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewBeneficiary.Location = New System.Drawing.Point(23, 23)
        Me.DataGridViewBeneficiary.Name = "DataGridViewBeneficiary"
        Me.DataGridViewBeneficiary.ReadOnly = True
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewBeneficiary.RowHeadersDefaultCellStyle = DataGridViewCellStyle40
        Me.DataGridViewBeneficiary.Size = New System.Drawing.Size(831, 323)
        Me.DataGridViewBeneficiary.TabIndex = 2
        '
        'name_loan
        '
        Me.name_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.name_loan.DataPropertyName = "name"
        Me.name_loan.HeaderText = "Name"
        Me.name_loan.Name = "name_loan"
        Me.name_loan.ReadOnly = True
        '
        'relation
        '
        Me.relation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.relation.DataPropertyName = "relation"
        Me.relation.HeaderText = "Relation"
        Me.relation.Name = "relation"
        Me.relation.ReadOnly = True
        '
        'date_entered
        '
        Me.date_entered.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.date_entered.DataPropertyName = "date_entered"
        DataGridViewCellStyle41.Format = "d"
        Me.date_entered.DefaultCellStyle = DataGridViewCellStyle41
        Me.date_entered.HeaderText = "Date Entered"
        Me.date_entered.Name = "date_entered"
        Me.date_entered.ReadOnly = True
        Me.date_entered.Width = 95
        '
        'user_name
        '
        Me.user_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.user_name.DataPropertyName = "user_name"
        Me.user_name.HeaderText = "Created by"
        Me.user_name.Name = "user_name"
        Me.user_name.ReadOnly = True
        Me.user_name.Width = 83
        '
        'idusers
        '
        Me.idusers.DataPropertyName = "idusers"
        Me.idusers.HeaderText = "idusers"
        Me.idusers.Name = "idusers"
        Me.idusers.ReadOnly = True
        Me.idusers.Visible = False
        '
        'idbeneficiary
        '
        Me.idbeneficiary.DataPropertyName = "idbeneficiary"
        Me.idbeneficiary.HeaderText = "idbeneficiary"
        Me.idbeneficiary.Name = "idbeneficiary"
        Me.idbeneficiary.ReadOnly = True
        Me.idbeneficiary.Visible = False
        '
        'idclient_loan
        '
        Me.idclient_loan.DataPropertyName = "idclient"
        Me.idclient_loan.HeaderText = "idclient"
        Me.idclient_loan.Name = "idclient_loan"
        Me.idclient_loan.ReadOnly = True
        Me.idclient_loan.Visible = False
        '
        'TabPagePersonal
        '
        Me.TabPagePersonal.Controls.Add(Me.TableLayoutPanelPersonal)
        Me.TabPagePersonal.Location = New System.Drawing.Point(4, 34)
        Me.TabPagePersonal.Name = "TabPagePersonal"
        Me.TabPagePersonal.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePersonal.Size = New System.Drawing.Size(871, 388)
        Me.TabPagePersonal.TabIndex = 11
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
        Me.TableLayoutPanelPersonal.Controls.Add(Me.Label30, 0, 4)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.Label31, 0, 5)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.TextBoxSpouseName, 1, 4)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.TextBoxEducation, 1, 5)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.Label32, 0, 6)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.TextBoxOccupation, 1, 6)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.Label33, 0, 1)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.DateTimePickerBirthdate, 1, 1)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.Label34, 0, 2)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.ComboBoxGender, 1, 2)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.Label35, 0, 3)
        Me.TableLayoutPanelPersonal.Controls.Add(Me.ComboBoxCivilStatus, 1, 3)
        Me.TableLayoutPanelPersonal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelPersonal.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelPersonal.Name = "TableLayoutPanelPersonal"
        Me.TableLayoutPanelPersonal.RowCount = 8
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelPersonal.Size = New System.Drawing.Size(865, 382)
        Me.TableLayoutPanelPersonal.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.ForeColor = System.Drawing.Color.DimGray
        Me.Label30.Location = New System.Drawing.Point(3, 94)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(123, 26)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Spouse Name"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.ForeColor = System.Drawing.Color.DimGray
        Me.Label31.Location = New System.Drawing.Point(3, 120)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(123, 26)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Education"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxSpouseName
        '
        Me.TextBoxSpouseName.BackColor = System.Drawing.Color.White
        Me.TextBoxSpouseName.Location = New System.Drawing.Point(132, 97)
        Me.TextBoxSpouseName.MaxLength = 45
        Me.TextBoxSpouseName.Name = "TextBoxSpouseName"
        Me.TextBoxSpouseName.ReadOnly = True
        Me.TextBoxSpouseName.Size = New System.Drawing.Size(463, 20)
        Me.TextBoxSpouseName.TabIndex = 15
        '
        'TextBoxEducation
        '
        Me.TextBoxEducation.BackColor = System.Drawing.Color.White
        Me.TextBoxEducation.Location = New System.Drawing.Point(132, 123)
        Me.TextBoxEducation.MaxLength = 30
        Me.TextBoxEducation.Name = "TextBoxEducation"
        Me.TextBoxEducation.ReadOnly = True
        Me.TextBoxEducation.Size = New System.Drawing.Size(463, 20)
        Me.TextBoxEducation.TabIndex = 16
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.ForeColor = System.Drawing.Color.DimGray
        Me.Label32.Location = New System.Drawing.Point(3, 146)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(123, 30)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "Occupation/Profession"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxOccupation
        '
        Me.TextBoxOccupation.BackColor = System.Drawing.Color.White
        Me.TextBoxOccupation.Location = New System.Drawing.Point(132, 149)
        Me.TextBoxOccupation.MaxLength = 30
        Me.TextBoxOccupation.Name = "TextBoxOccupation"
        Me.TextBoxOccupation.ReadOnly = True
        Me.TextBoxOccupation.Size = New System.Drawing.Size(463, 20)
        Me.TextBoxOccupation.TabIndex = 17
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.ForeColor = System.Drawing.Color.DimGray
        Me.Label33.Location = New System.Drawing.Point(3, 20)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(123, 26)
        Me.Label33.TabIndex = 6
        Me.Label33.Text = "Birthdate"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DateTimePickerBirthdate
        '
        Me.DateTimePickerBirthdate.Enabled = False
        Me.DateTimePickerBirthdate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerBirthdate.Location = New System.Drawing.Point(132, 23)
        Me.DateTimePickerBirthdate.Name = "DateTimePickerBirthdate"
        Me.DateTimePickerBirthdate.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePickerBirthdate.TabIndex = 12
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.ForeColor = System.Drawing.Color.DimGray
        Me.Label34.Location = New System.Drawing.Point(3, 46)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(123, 24)
        Me.Label34.TabIndex = 8
        Me.Label34.Text = "Gender"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxGender
        '
        Me.ComboBoxGender.BackColor = System.Drawing.Color.White
        Me.ComboBoxGender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxGender.Enabled = False
        Me.ComboBoxGender.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxGender.FormattingEnabled = True
        Me.ComboBoxGender.Location = New System.Drawing.Point(129, 47)
        Me.ComboBoxGender.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.ComboBoxGender.Name = "ComboBoxGender"
        Me.ComboBoxGender.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxGender.TabIndex = 13
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.ForeColor = System.Drawing.Color.DimGray
        Me.Label35.Location = New System.Drawing.Point(3, 70)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(123, 24)
        Me.Label35.TabIndex = 10
        Me.Label35.Text = "Civil Status"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxCivilStatus
        '
        Me.ComboBoxCivilStatus.BackColor = System.Drawing.Color.White
        Me.ComboBoxCivilStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCivilStatus.Enabled = False
        Me.ComboBoxCivilStatus.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxCivilStatus.FormattingEnabled = True
        Me.ComboBoxCivilStatus.Location = New System.Drawing.Point(129, 71)
        Me.ComboBoxCivilStatus.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.ComboBoxCivilStatus.Name = "ComboBoxCivilStatus"
        Me.ComboBoxCivilStatus.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxCivilStatus.TabIndex = 14
        '
        'TabPageBusiness
        '
        Me.TabPageBusiness.Controls.Add(Me.TableLayoutPanelBusiness)
        Me.TabPageBusiness.Location = New System.Drawing.Point(4, 34)
        Me.TabPageBusiness.Name = "TabPageBusiness"
        Me.TabPageBusiness.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBusiness.Size = New System.Drawing.Size(871, 388)
        Me.TabPageBusiness.TabIndex = 12
        Me.TabPageBusiness.Text = "Business"
        Me.TabPageBusiness.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelBusiness
        '
        Me.TableLayoutPanelBusiness.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanelBusiness.ColumnCount = 2
        Me.TableLayoutPanelBusiness.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanelBusiness.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label36, 0, 1)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label37, 0, 2)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label38, 0, 3)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label39, 0, 4)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label40, 0, 5)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label41, 0, 6)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label42, 0, 7)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label43, 0, 8)
        Me.TableLayoutPanelBusiness.Controls.Add(Me.Label44, 0, 9)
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
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelBusiness.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelBusiness.Size = New System.Drawing.Size(865, 382)
        Me.TableLayoutPanelBusiness.TabIndex = 1
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label36.ForeColor = System.Drawing.Color.DimGray
        Me.Label36.Location = New System.Drawing.Point(3, 20)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(94, 22)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "Business Name"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label37.ForeColor = System.Drawing.Color.DimGray
        Me.Label37.Location = New System.Drawing.Point(3, 42)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(94, 22)
        Me.Label37.TabIndex = 1
        Me.Label37.Text = "Business Type"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label38.ForeColor = System.Drawing.Color.DimGray
        Me.Label38.Location = New System.Drawing.Point(3, 64)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(94, 22)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "Street"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.ForeColor = System.Drawing.Color.DimGray
        Me.Label39.Location = New System.Drawing.Point(3, 86)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(94, 22)
        Me.Label39.TabIndex = 3
        Me.Label39.Text = "Town/Village"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label40.ForeColor = System.Drawing.Color.DimGray
        Me.Label40.Location = New System.Drawing.Point(3, 108)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(94, 22)
        Me.Label40.TabIndex = 4
        Me.Label40.Text = "City/Province"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label41.ForeColor = System.Drawing.Color.DimGray
        Me.Label41.Location = New System.Drawing.Point(3, 130)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(94, 22)
        Me.Label41.TabIndex = 5
        Me.Label41.Text = "Country"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label42.ForeColor = System.Drawing.Color.DimGray
        Me.Label42.Location = New System.Drawing.Point(3, 152)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(94, 22)
        Me.Label42.TabIndex = 6
        Me.Label42.Text = "Zip code"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label43.ForeColor = System.Drawing.Color.DimGray
        Me.Label43.Location = New System.Drawing.Point(3, 174)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(94, 22)
        Me.Label43.TabIndex = 7
        Me.Label43.Text = "Telephone"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label44.ForeColor = System.Drawing.Color.DimGray
        Me.Label44.Location = New System.Drawing.Point(3, 196)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(94, 22)
        Me.Label44.TabIndex = 8
        Me.Label44.Text = "Fax"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxBusinessName
        '
        Me.TextBoxBusinessName.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessName.Location = New System.Drawing.Point(100, 20)
        Me.TextBoxBusinessName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessName.MaxLength = 30
        Me.TextBoxBusinessName.Name = "TextBoxBusinessName"
        Me.TextBoxBusinessName.ReadOnly = True
        Me.TextBoxBusinessName.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxBusinessName.TabIndex = 9
        '
        'TextBoxBusinessType
        '
        Me.TextBoxBusinessType.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessType.Location = New System.Drawing.Point(100, 42)
        Me.TextBoxBusinessType.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessType.MaxLength = 30
        Me.TextBoxBusinessType.Name = "TextBoxBusinessType"
        Me.TextBoxBusinessType.ReadOnly = True
        Me.TextBoxBusinessType.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxBusinessType.TabIndex = 10
        '
        'TextBoxBusinessStreet
        '
        Me.TextBoxBusinessStreet.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessStreet.Location = New System.Drawing.Point(100, 64)
        Me.TextBoxBusinessStreet.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessStreet.MaxLength = 30
        Me.TextBoxBusinessStreet.Name = "TextBoxBusinessStreet"
        Me.TextBoxBusinessStreet.ReadOnly = True
        Me.TextBoxBusinessStreet.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxBusinessStreet.TabIndex = 11
        '
        'TextBoxBusinessTown
        '
        Me.TextBoxBusinessTown.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessTown.Location = New System.Drawing.Point(100, 86)
        Me.TextBoxBusinessTown.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessTown.MaxLength = 30
        Me.TextBoxBusinessTown.Name = "TextBoxBusinessTown"
        Me.TextBoxBusinessTown.ReadOnly = True
        Me.TextBoxBusinessTown.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxBusinessTown.TabIndex = 12
        '
        'TextBoxBusinessCity
        '
        Me.TextBoxBusinessCity.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessCity.Location = New System.Drawing.Point(100, 108)
        Me.TextBoxBusinessCity.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessCity.MaxLength = 30
        Me.TextBoxBusinessCity.Name = "TextBoxBusinessCity"
        Me.TextBoxBusinessCity.ReadOnly = True
        Me.TextBoxBusinessCity.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxBusinessCity.TabIndex = 13
        '
        'TextBoxBusinessCountry
        '
        Me.TextBoxBusinessCountry.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessCountry.Location = New System.Drawing.Point(100, 130)
        Me.TextBoxBusinessCountry.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessCountry.MaxLength = 30
        Me.TextBoxBusinessCountry.Name = "TextBoxBusinessCountry"
        Me.TextBoxBusinessCountry.ReadOnly = True
        Me.TextBoxBusinessCountry.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxBusinessCountry.TabIndex = 14
        '
        'TextBoxBusinessZipcode
        '
        Me.TextBoxBusinessZipcode.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessZipcode.Location = New System.Drawing.Point(100, 152)
        Me.TextBoxBusinessZipcode.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessZipcode.MaxLength = 10
        Me.TextBoxBusinessZipcode.Name = "TextBoxBusinessZipcode"
        Me.TextBoxBusinessZipcode.ReadOnly = True
        Me.TextBoxBusinessZipcode.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxBusinessZipcode.TabIndex = 15
        '
        'TextBoxBusinessTelephone
        '
        Me.TextBoxBusinessTelephone.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessTelephone.Location = New System.Drawing.Point(100, 174)
        Me.TextBoxBusinessTelephone.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessTelephone.MaxLength = 30
        Me.TextBoxBusinessTelephone.Name = "TextBoxBusinessTelephone"
        Me.TextBoxBusinessTelephone.ReadOnly = True
        Me.TextBoxBusinessTelephone.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxBusinessTelephone.TabIndex = 16
        '
        'TextBoxBusinessFax
        '
        Me.TextBoxBusinessFax.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessFax.Location = New System.Drawing.Point(100, 196)
        Me.TextBoxBusinessFax.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessFax.MaxLength = 30
        Me.TextBoxBusinessFax.Name = "TextBoxBusinessFax"
        Me.TextBoxBusinessFax.ReadOnly = True
        Me.TextBoxBusinessFax.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxBusinessFax.TabIndex = 17
        '
        'TabPageContactNumbers
        '
        Me.TabPageContactNumbers.Controls.Add(Me.TableLayoutPanelContact)
        Me.TabPageContactNumbers.Location = New System.Drawing.Point(4, 34)
        Me.TabPageContactNumbers.Name = "TabPageContactNumbers"
        Me.TabPageContactNumbers.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageContactNumbers.Size = New System.Drawing.Size(871, 388)
        Me.TabPageContactNumbers.TabIndex = 13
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
        Me.TableLayoutPanelContact.Controls.Add(Me.Label45, 1, 1)
        Me.TableLayoutPanelContact.Controls.Add(Me.Label46, 1, 2)
        Me.TableLayoutPanelContact.Controls.Add(Me.Label47, 1, 3)
        Me.TableLayoutPanelContact.Controls.Add(Me.TextBoxTelephoneHome, 2, 1)
        Me.TableLayoutPanelContact.Controls.Add(Me.TextBoxMobilePhone, 2, 2)
        Me.TableLayoutPanelContact.Controls.Add(Me.TextBoxEmail, 2, 3)
        Me.TableLayoutPanelContact.Controls.Add(Me.Label48, 1, 4)
        Me.TableLayoutPanelContact.Controls.Add(Me.Label49, 1, 5)
        Me.TableLayoutPanelContact.Controls.Add(Me.Label50, 1, 6)
        Me.TableLayoutPanelContact.Controls.Add(Me.Label51, 1, 7)
        Me.TableLayoutPanelContact.Controls.Add(Me.Label53, 1, 8)
        Me.TableLayoutPanelContact.Controls.Add(Me.TextBoxIncase_name, 2, 5)
        Me.TableLayoutPanelContact.Controls.Add(Me.TextBoxIncase_address, 2, 6)
        Me.TableLayoutPanelContact.Controls.Add(Me.TextBoxIncase_telephone, 2, 7)
        Me.TableLayoutPanelContact.Controls.Add(Me.TextBoxIncase_relation, 2, 8)
        Me.TableLayoutPanelContact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelContact.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanelContact.Name = "TableLayoutPanelContact"
        Me.TableLayoutPanelContact.RowCount = 10
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelContact.Size = New System.Drawing.Size(865, 382)
        Me.TableLayoutPanelContact.TabIndex = 1
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label45.ForeColor = System.Drawing.Color.DimGray
        Me.Label45.Location = New System.Drawing.Point(23, 20)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(121, 26)
        Me.Label45.TabIndex = 0
        Me.Label45.Text = "Telephone Home"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label46.ForeColor = System.Drawing.Color.DimGray
        Me.Label46.Location = New System.Drawing.Point(23, 46)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(121, 26)
        Me.Label46.TabIndex = 1
        Me.Label46.Text = "Mobilephone"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label47.ForeColor = System.Drawing.Color.DimGray
        Me.Label47.Location = New System.Drawing.Point(23, 72)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(121, 26)
        Me.Label47.TabIndex = 2
        Me.Label47.Text = "Email"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxTelephoneHome
        '
        Me.TextBoxTelephoneHome.BackColor = System.Drawing.Color.White
        Me.TextBoxTelephoneHome.Location = New System.Drawing.Point(150, 23)
        Me.TextBoxTelephoneHome.MaxLength = 30
        Me.TextBoxTelephoneHome.Name = "TextBoxTelephoneHome"
        Me.TextBoxTelephoneHome.ReadOnly = True
        Me.TextBoxTelephoneHome.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxTelephoneHome.TabIndex = 3
        '
        'TextBoxMobilePhone
        '
        Me.TextBoxMobilePhone.BackColor = System.Drawing.Color.White
        Me.TextBoxMobilePhone.Location = New System.Drawing.Point(150, 49)
        Me.TextBoxMobilePhone.MaxLength = 30
        Me.TextBoxMobilePhone.Name = "TextBoxMobilePhone"
        Me.TextBoxMobilePhone.ReadOnly = True
        Me.TextBoxMobilePhone.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxMobilePhone.TabIndex = 4
        '
        'TextBoxEmail
        '
        Me.TextBoxEmail.BackColor = System.Drawing.Color.White
        Me.TextBoxEmail.Location = New System.Drawing.Point(150, 75)
        Me.TextBoxEmail.MaxLength = 30
        Me.TextBoxEmail.Name = "TextBoxEmail"
        Me.TextBoxEmail.ReadOnly = True
        Me.TextBoxEmail.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxEmail.TabIndex = 5
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label48.Location = New System.Drawing.Point(23, 98)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(121, 20)
        Me.Label48.TabIndex = 6
        Me.Label48.Text = "In Case of Emergency"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label49.ForeColor = System.Drawing.Color.DimGray
        Me.Label49.Location = New System.Drawing.Point(23, 118)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(121, 26)
        Me.Label49.TabIndex = 7
        Me.Label49.Text = "Name"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label50.ForeColor = System.Drawing.Color.DimGray
        Me.Label50.Location = New System.Drawing.Point(23, 144)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(121, 26)
        Me.Label50.TabIndex = 8
        Me.Label50.Text = "Address"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label51.ForeColor = System.Drawing.Color.DimGray
        Me.Label51.Location = New System.Drawing.Point(23, 170)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(121, 26)
        Me.Label51.TabIndex = 9
        Me.Label51.Text = "Telephone"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label53.ForeColor = System.Drawing.Color.DimGray
        Me.Label53.Location = New System.Drawing.Point(23, 196)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(121, 26)
        Me.Label53.TabIndex = 10
        Me.Label53.Text = "Relationship"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxIncase_name
        '
        Me.TextBoxIncase_name.BackColor = System.Drawing.Color.White
        Me.TextBoxIncase_name.Location = New System.Drawing.Point(150, 121)
        Me.TextBoxIncase_name.MaxLength = 45
        Me.TextBoxIncase_name.Name = "TextBoxIncase_name"
        Me.TextBoxIncase_name.ReadOnly = True
        Me.TextBoxIncase_name.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxIncase_name.TabIndex = 11
        '
        'TextBoxIncase_address
        '
        Me.TextBoxIncase_address.BackColor = System.Drawing.Color.White
        Me.TextBoxIncase_address.Location = New System.Drawing.Point(150, 147)
        Me.TextBoxIncase_address.MaxLength = 45
        Me.TextBoxIncase_address.Name = "TextBoxIncase_address"
        Me.TextBoxIncase_address.ReadOnly = True
        Me.TextBoxIncase_address.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxIncase_address.TabIndex = 12
        '
        'TextBoxIncase_telephone
        '
        Me.TextBoxIncase_telephone.BackColor = System.Drawing.Color.White
        Me.TextBoxIncase_telephone.Location = New System.Drawing.Point(150, 173)
        Me.TextBoxIncase_telephone.MaxLength = 45
        Me.TextBoxIncase_telephone.Name = "TextBoxIncase_telephone"
        Me.TextBoxIncase_telephone.ReadOnly = True
        Me.TextBoxIncase_telephone.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxIncase_telephone.TabIndex = 13
        '
        'TextBoxIncase_relation
        '
        Me.TextBoxIncase_relation.BackColor = System.Drawing.Color.White
        Me.TextBoxIncase_relation.Location = New System.Drawing.Point(150, 199)
        Me.TextBoxIncase_relation.MaxLength = 45
        Me.TextBoxIncase_relation.Name = "TextBoxIncase_relation"
        Me.TextBoxIncase_relation.ReadOnly = True
        Me.TextBoxIncase_relation.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxIncase_relation.TabIndex = 14
        '
        'TabPageOtherInfo
        '
        Me.TabPageOtherInfo.Controls.Add(Me.TableLayoutPanelOther)
        Me.TabPageOtherInfo.Location = New System.Drawing.Point(4, 34)
        Me.TabPageOtherInfo.Name = "TabPageOtherInfo"
        Me.TabPageOtherInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOtherInfo.Size = New System.Drawing.Size(871, 388)
        Me.TabPageOtherInfo.TabIndex = 14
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
    End Sub


End Class
