Partial Class frmClientVerification6
    Inherits System.Windows.Forms.Form

    ' Sets up the picture, header and other-info panels, following the layout of the sibling
    ' verification forms and frmClient.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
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
        Me.TableLayoutPanelOther.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelOther.Controls.Add(Me.Label54, 1, 1)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxAtmNumber, 2, 1)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxCreatedby, 2, 13)
        Me.TableLayoutPanelOther.Controls.Add(Me.DateTimePickerLastUpdate, 2, 12)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label56, 1, 13)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label57, 1, 12)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label58, 3, 1)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label59, 3, 2)
        Me.TableLayoutPanelOther.Controls.Add(Me.DateTimePickerDateClosed, 4, 1)
        Me.TableLayoutPanelOther.Controls.Add(Me.DateTimePickerDateChangeStatus, 4, 2)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxSSSNumber, 2, 2)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label60, 1, 2)
        Me.TableLayoutPanelOther.Controls.Add(Me.CheckBoxWithVehicle, 4, 6)
        Me.TableLayoutPanelOther.Controls.Add(Me.CheckBoxExcluded, 4, 7)
        Me.TableLayoutPanelOther.Controls.Add(Me.CheckBoxDamayanMember, 4, 8)
        Me.TableLayoutPanelOther.Controls.Add(Me.CheckBoxHealthCare, 4, 9)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxPasspordID, 2, 6)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxPhilHealth, 2, 3)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label61, 1, 6)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxPagIBIG, 2, 4)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label14, 1, 3)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label64, 1, 4)
        Me.TableLayoutPanelOther.Controls.Add(Me.TextBoxPassword, 4, 10)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label65, 3, 10)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label66, 1, 7)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label8, 1, 8)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label62, 1, 9)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label63, 1, 10)
        Me.TableLayoutPanelOther.Controls.Add(Me.DateTimePickerDateCreated, 4, 12)
        Me.TableLayoutPanelOther.Controls.Add(Me.Label55, 3, 12)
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
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label54.ForeColor = System.Drawing.Color.DimGray
        Me.Label54.Location = New System.Drawing.Point(23, 20)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(94, 27)
        Me.Label54.TabIndex = 0
        Me.Label54.Text = "ATM Number"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label56.ForeColor = System.Drawing.Color.DimGray
        Me.Label56.Location = New System.Drawing.Point(23, 309)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(94, 27)
        Me.Label56.TabIndex = 3
        Me.Label56.Text = "Created by"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label57.ForeColor = System.Drawing.Color.DimGray
        Me.Label57.Location = New System.Drawing.Point(23, 283)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(94, 26)
        Me.Label57.TabIndex = 2
        Me.Label57.Text = "Last Update"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label58.ForeColor = System.Drawing.Color.DimGray
        Me.Label58.Location = New System.Drawing.Point(387, 20)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(93, 27)
        Me.Label58.TabIndex = 23
        Me.Label58.Text = "Date Closed"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label59.ForeColor = System.Drawing.Color.DimGray
        Me.Label59.Location = New System.Drawing.Point(387, 47)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(93, 27)
        Me.Label59.TabIndex = 24
        Me.Label59.Text = "Date of Change Status"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label60.ForeColor = System.Drawing.Color.DimGray
        Me.Label60.Location = New System.Drawing.Point(23, 47)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(94, 27)
        Me.Label60.TabIndex = 17
        Me.Label60.Text = "SSS Number"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label61.ForeColor = System.Drawing.Color.DimGray
        Me.Label61.Location = New System.Drawing.Point(23, 128)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(94, 27)
        Me.Label61.TabIndex = 18
        Me.Label61.Text = "Passport ID"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.ForeColor = System.Drawing.Color.DimGray
        Me.Label14.Location = New System.Drawing.Point(23, 74)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(94, 27)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Philhealth"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label64.ForeColor = System.Drawing.Color.DimGray
        Me.Label64.Location = New System.Drawing.Point(23, 101)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(94, 27)
        Me.Label64.TabIndex = 30
        Me.Label64.Text = "Pag-IBIG"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label65.ForeColor = System.Drawing.Color.DimGray
        Me.Label65.Location = New System.Drawing.Point(387, 236)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(93, 27)
        Me.Label65.TabIndex = 15
        Me.Label65.Text = "Password"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label66.ForeColor = System.Drawing.Color.DimGray
        Me.Label66.Location = New System.Drawing.Point(23, 155)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(94, 27)
        Me.Label66.TabIndex = 32
        Me.Label66.Text = "Driver's License"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'TextBoxPhilHealth
        '
        Me.TextBoxPhilHealth.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPhilHealth.Location = New System.Drawing.Point(123, 77)
        Me.TextBoxPhilHealth.MaxLength = 45
        Me.TextBoxPhilHealth.Name = "TextBoxPhilHealth"
        Me.TextBoxPhilHealth.Size = New System.Drawing.Size(200, 21)
        Me.TextBoxPhilHealth.TabIndex = 28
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
        'TextBoxPagIBIG
        '
        Me.TextBoxPagIBIG.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPagIBIG.Location = New System.Drawing.Point(123, 104)
        Me.TextBoxPagIBIG.MaxLength = 45
        Me.TextBoxPagIBIG.Name = "TextBoxPagIBIG"
        Me.TextBoxPagIBIG.Size = New System.Drawing.Size(200, 21)
        Me.TextBoxPagIBIG.TabIndex = 31
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(23, 182)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 27)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "PNP"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label62.ForeColor = System.Drawing.Color.DimGray
        Me.Label62.Location = New System.Drawing.Point(23, 209)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(94, 27)
        Me.Label62.TabIndex = 34
        Me.Label62.Text = "Police Clearance"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label63.ForeColor = System.Drawing.Color.DimGray
        Me.Label63.Location = New System.Drawing.Point(23, 236)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(94, 27)
        Me.Label63.TabIndex = 35
        Me.Label63.Text = "Postal ID"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.ForeColor = System.Drawing.Color.DimGray
        Me.Label55.Location = New System.Drawing.Point(387, 283)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(70, 13)
        Me.Label55.TabIndex = 1
        Me.Label55.Text = "Date Created"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanelPicture
        '
        Me.TableLayoutPanelPicture.AutoSize = True
        Me.TableLayoutPanelPicture.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanelPicture.ColumnCount = 2
        Me.TableLayoutPanelPicture.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 39.15493!))
        Me.TableLayoutPanelPicture.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.84507!))
        Me.TableLayoutPanelPicture.Controls.Add(Me.PictureBoxClient, 0, 0)
        Me.TableLayoutPanelPicture.Controls.Add(Me.Label15, 0, 1)
        Me.TableLayoutPanelPicture.Controls.Add(Me.PictureBoxSignature, 0, 2)
        Me.TableLayoutPanelPicture.Controls.Add(Me.Label6, 0, 3)
        Me.TableLayoutPanelPicture.Location = New System.Drawing.Point(766, 0)
        Me.TableLayoutPanelPicture.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelPicture.Name = "TableLayoutPanelPicture"
        Me.TableLayoutPanelPicture.RowCount = 5
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 161.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.TableLayoutPanelPicture.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelPicture.Size = New System.Drawing.Size(256, 408)
        Me.TableLayoutPanelPicture.TabIndex = 12
        '
        'PictureBoxClient
        '
        Me.PictureBoxClient.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxClient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanelPicture.SetColumnSpan(Me.PictureBoxClient, 2)
        Me.PictureBoxClient.Location = New System.Drawing.Point(3, 3)
        Me.PictureBoxClient.Name = "PictureBoxClient"
        Me.PictureBoxClient.Size = New System.Drawing.Size(126, 122)
        Me.PictureBoxClient.TabIndex = 10
        Me.PictureBoxClient.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 128)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Picture"
        '
        'PictureBoxSignature
        '
        Me.PictureBoxSignature.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxSignature.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanelPicture.SetColumnSpan(Me.PictureBoxSignature, 2)
        Me.PictureBoxSignature.Location = New System.Drawing.Point(3, 151)
        Me.PictureBoxSignature.Name = "PictureBoxSignature"
        Me.PictureBoxSignature.Size = New System.Drawing.Size(250, 150)
        Me.PictureBoxSignature.TabIndex = 12
        Me.PictureBoxSignature.TabStop = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 309)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 20)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Signature"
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
        'ButtonViewImage
        '
        Me.ButtonViewImage.Location = New System.Drawing.Point(721, 395)
        Me.ButtonViewImage.Name = "ButtonViewImage"
        Me.ButtonViewImage.Size = New System.Drawing.Size(126, 28)
        Me.ButtonViewImage.TabIndex = 13
        Me.ButtonViewImage.Text = "Enlarge Signature"
        Me.ButtonViewImage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.AutoSize = True
        Me.TableLayoutPanel7.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel7.ColumnCount = 6
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxClientCodeHead, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TextBoxClientNameHead, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelClosedAccount, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonShowImages, 4, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 2)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel7.TabIndex = 11
        '
        'TextBoxClientCodeHead
        '
        Me.TextBoxClientCodeHead.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxClientCodeHead.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxClientCodeHead.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientCodeHead.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBoxClientCodeHead.Location = New System.Drawing.Point(26, 7)
        Me.TextBoxClientCodeHead.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBoxClientCodeHead.Name = "TextBoxClientCodeHead"
        Me.TextBoxClientCodeHead.ReadOnly = True
        Me.TextBoxClientCodeHead.Size = New System.Drawing.Size(200, 22)
        Me.TextBoxClientCodeHead.TabIndex = 2
        Me.TextBoxClientCodeHead.TabStop = False
        '
        'TextBoxClientNameHead
        '
        Me.TextBoxClientNameHead.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxClientNameHead.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxClientNameHead.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxClientNameHead.ForeColor = System.Drawing.Color.SteelBlue
        Me.TextBoxClientNameHead.Location = New System.Drawing.Point(235, 7)
        Me.TextBoxClientNameHead.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.TextBoxClientNameHead.Name = "TextBoxClientNameHead"
        Me.TextBoxClientNameHead.ReadOnly = True
        Me.TextBoxClientNameHead.Size = New System.Drawing.Size(760, 25)
        Me.TextBoxClientNameHead.TabIndex = 3
        Me.TextBoxClientNameHead.TabStop = False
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
    End Sub
End Class
