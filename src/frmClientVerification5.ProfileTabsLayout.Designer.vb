Partial Class frmClientVerification5
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle184 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle185 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle186 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle187 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ComboBoxClientType.TabIndex = 27
        Me.ComboBoxCollector.BackColor = System.Drawing.Color.White
        Me.ComboBoxCollector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCollector.Enabled = False
        Me.ComboBoxCollector.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBoxCollector.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxCollector.FormattingEnabled = True
        Me.ComboBoxCollector.Location = New System.Drawing.Point(532, 136)
        Me.ComboBoxCollector.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.ComboBoxCollector.Name = "ComboBoxCollector"
        Me.ComboBoxCollector.Size = New System.Drawing.Size(229, 23)
        Me.ComboBoxCollector.TabIndex = 37
        Me.TextBoxTIN.BackColor = System.Drawing.Color.White
        Me.TextBoxTIN.Enabled = False
        Me.TextBoxTIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxTIN.Location = New System.Drawing.Point(532, 265)
        Me.TextBoxTIN.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxTIN.MaxLength = 45
        Me.TextBoxTIN.Name = "TextBoxTIN"
        Me.TextBoxTIN.Size = New System.Drawing.Size(229, 21)
        Me.TextBoxTIN.TabIndex = 39
        Me.Label52.AutoSize = True
        Me.Label52.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label52.ForeColor = System.Drawing.Color.DimGray
        Me.Label52.Location = New System.Drawing.Point(497, 265)
        Me.Label52.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(35, 21)
        Me.Label52.TabIndex = 40
        Me.Label52.Text = "TIN #"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label19.AutoSize = True
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label19.ForeColor = System.Drawing.Color.DimGray
        Me.Label19.Location = New System.Drawing.Point(484, 135)
        Me.Label19.Margin = New System.Windows.Forms.Padding(0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 26)
        Me.Label19.TabIndex = 41
        Me.Label19.Text = "Collector"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label25.AutoSize = True
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label25.ForeColor = System.Drawing.Color.DimGray
        Me.Label25.Location = New System.Drawing.Point(501, 161)
        Me.Label25.Margin = New System.Windows.Forms.Padding(0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(31, 26)
        Me.Label25.TabIndex = 42
        Me.Label25.Text = "Type"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label26.AutoSize = True
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label26.ForeColor = System.Drawing.Color.DimGray
        Me.Label26.Location = New System.Drawing.Point(59, 239)
        Me.Label26.Margin = New System.Windows.Forms.Padding(0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 26)
        Me.Label26.TabIndex = 43
        Me.Label26.Text = "Branch"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label27.AutoSize = True
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label27.ForeColor = System.Drawing.Color.DimGray
        Me.Label27.Location = New System.Drawing.Point(496, 187)
        Me.Label27.Margin = New System.Windows.Forms.Padding(0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(36, 26)
        Me.Label27.TabIndex = 44
        Me.Label27.Text = "Group"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label28.AutoSize = True
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label28.ForeColor = System.Drawing.Color.DimGray
        Me.Label28.Location = New System.Drawing.Point(493, 213)
        Me.Label28.Margin = New System.Windows.Forms.Padding(0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(39, 26)
        Me.Label28.TabIndex = 45
        Me.Label28.Text = "Cluster"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label29.AutoSize = True
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label29.ForeColor = System.Drawing.Color.DimGray
        Me.Label29.Location = New System.Drawing.Point(499, 239)
        Me.Label29.Margin = New System.Windows.Forms.Padding(0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(33, 26)
        Me.Label29.TabIndex = 46
        Me.Label29.Text = "Rank"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TabPageAddress.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageAddress.Controls.Add(Me.TableLayoutPanel11)
        Me.TabPageAddress.Location = New System.Drawing.Point(4, 34)
        Me.TabPageAddress.Name = "TabPageAddress"
        Me.TabPageAddress.Size = New System.Drawing.Size(871, 413)
        Me.TabPageAddress.TabIndex = 10
        Me.TabPageAddress.Text = "Address"
        Me.TabPageAddress.UseVisualStyleBackColor = True
        Me.TableLayoutPanel11.ColumnCount = 4
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 262.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.Label20, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Label21, 1, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.Label22, 1, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.Label23, 1, 4)
        Me.TableLayoutPanel11.Controls.Add(Me.Label24, 1, 5)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxStreet, 2, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxTown, 2, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxCity, 2, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxCountry, 2, 4)
        Me.TableLayoutPanel11.Controls.Add(Me.TextBoxZipcode, 2, 5)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 7
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(871, 413)
        Me.TableLayoutPanel11.TabIndex = 0
        Me.Label20.AutoSize = True
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.ForeColor = System.Drawing.Color.DimGray
        Me.Label20.Location = New System.Drawing.Point(23, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(105, 20)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Street"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label21.AutoSize = True
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.ForeColor = System.Drawing.Color.DimGray
        Me.Label21.Location = New System.Drawing.Point(23, 40)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(105, 20)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Town/Village"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label22.AutoSize = True
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.ForeColor = System.Drawing.Color.DimGray
        Me.Label22.Location = New System.Drawing.Point(23, 60)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(105, 20)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "City/Province"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label23.AutoSize = True
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.ForeColor = System.Drawing.Color.DimGray
        Me.Label23.Location = New System.Drawing.Point(23, 80)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(105, 20)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Country"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label24.AutoSize = True
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.ForeColor = System.Drawing.Color.DimGray
        Me.Label24.Location = New System.Drawing.Point(23, 100)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(105, 20)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "Zip code"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.TabPageBeneficiary.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPageBeneficiary.Controls.Add(Me.TableLayoutPanelBeneficiary)
        Me.TabPageBeneficiary.Location = New System.Drawing.Point(4, 34)
        Me.TabPageBeneficiary.Name = "TabPageBeneficiary"
        Me.TabPageBeneficiary.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBeneficiary.Size = New System.Drawing.Size(871, 413)
        Me.TabPageBeneficiary.TabIndex = 4
        Me.TabPageBeneficiary.Text = "Beneficiary"
        Me.TabPageBeneficiary.UseVisualStyleBackColor = True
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
        Me.TableLayoutPanelBeneficiary.Size = New System.Drawing.Size(865, 407)
        Me.TableLayoutPanelBeneficiary.TabIndex = 0
        Me.BindingNavigatorBeneficiary.AddNewItem = Nothing
        Me.BindingNavigatorBeneficiary.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorBeneficiary.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigatorBeneficiary.DeleteItem = Nothing
        Me.BindingNavigatorBeneficiary.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigatorBeneficiary.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator2})
        Me.BindingNavigatorBeneficiary.Location = New System.Drawing.Point(20, 374)
        Me.BindingNavigatorBeneficiary.MoveFirstItem = Nothing
        Me.BindingNavigatorBeneficiary.MoveLastItem = Nothing
        Me.BindingNavigatorBeneficiary.MoveNextItem = Nothing
        Me.BindingNavigatorBeneficiary.MovePreviousItem = Nothing
        Me.BindingNavigatorBeneficiary.Name = "BindingNavigatorBeneficiary"
        Me.BindingNavigatorBeneficiary.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigatorBeneficiary.Size = New System.Drawing.Size(837, 25)
        Me.BindingNavigatorBeneficiary.TabIndex = 1
        Me.BindingNavigatorBeneficiary.Text = "BindingNavigator1"
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        Me.BindingNavigatorPositionItem.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Current position"
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        Me.DataGridViewBeneficiary.AllowUserToAddRows = False
        Me.DataGridViewBeneficiary.AllowUserToDeleteRows = False
        Me.DataGridViewBeneficiary.BackgroundColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle184.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle184.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle184.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle184.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle184.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle184.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle184.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewBeneficiary.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle184
        Me.DataGridViewBeneficiary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBeneficiary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.name_loan, Me.relation, Me.date_entered, Me.user_name, Me.idusers, Me.idbeneficiary, Me.idclient_loan})
        DataGridViewCellStyle185.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle185.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle185.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle185.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle185.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle185.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle185.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewBeneficiary.DefaultCellStyle = DataGridViewCellStyle185
        Me.DataGridViewBeneficiary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewBeneficiary.Location = New System.Drawing.Point(23, 23)
        Me.DataGridViewBeneficiary.Name = "DataGridViewBeneficiary"
        Me.DataGridViewBeneficiary.ReadOnly = True
        DataGridViewCellStyle186.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle186.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle186.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle186.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle186.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle186.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle186.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewBeneficiary.RowHeadersDefaultCellStyle = DataGridViewCellStyle186
        Me.DataGridViewBeneficiary.Size = New System.Drawing.Size(831, 348)
        Me.DataGridViewBeneficiary.TabIndex = 2
        Me.name_loan.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.name_loan.DataPropertyName = "name"
        Me.name_loan.HeaderText = "Name"
        Me.name_loan.Name = "name_loan"
        Me.name_loan.ReadOnly = True
        Me.relation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.relation.DataPropertyName = "relation"
        Me.relation.HeaderText = "Relation"
        Me.relation.Name = "relation"
        Me.relation.ReadOnly = True
        Me.date_entered.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.date_entered.DataPropertyName = "date_entered"
        DataGridViewCellStyle187.Format = "d"
        Me.date_entered.DefaultCellStyle = DataGridViewCellStyle187
        Me.date_entered.HeaderText = "Date Entered"
        Me.date_entered.Name = "date_entered"
        Me.date_entered.ReadOnly = True
        Me.date_entered.Width = 95
        Me.user_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.user_name.DataPropertyName = "user_name"
        Me.user_name.HeaderText = "Created by"
        Me.user_name.Name = "user_name"
        Me.user_name.ReadOnly = True
        Me.user_name.Width = 83
        Me.idusers.DataPropertyName = "idusers"
        Me.idusers.HeaderText = "idusers"
        Me.idusers.Name = "idusers"
        Me.idusers.ReadOnly = True
        Me.idusers.Visible = False
        Me.idbeneficiary.DataPropertyName = "idbeneficiary"
        Me.idbeneficiary.HeaderText = "idbeneficiary"
        Me.idbeneficiary.Name = "idbeneficiary"
        Me.idbeneficiary.ReadOnly = True
        Me.idbeneficiary.Visible = False
        Me.idclient_loan.DataPropertyName = "idclient"
        Me.idclient_loan.HeaderText = "idclient"
        Me.idclient_loan.Name = "idclient_loan"
        Me.idclient_loan.ReadOnly = True
        Me.idclient_loan.Visible = False
        Me.TabPagePersonal.Controls.Add(Me.TableLayoutPanelPersonal)
        Me.TabPagePersonal.Location = New System.Drawing.Point(4, 34)
        Me.TabPagePersonal.Name = "TabPagePersonal"
        Me.TabPagePersonal.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePersonal.Size = New System.Drawing.Size(871, 413)
        Me.TabPagePersonal.TabIndex = 11
        Me.TabPagePersonal.Text = "Personal"
        Me.TabPagePersonal.UseVisualStyleBackColor = True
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
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelPersonal.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelPersonal.Size = New System.Drawing.Size(865, 407)
        Me.TableLayoutPanelPersonal.TabIndex = 1
        Me.Label30.AutoSize = True
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.ForeColor = System.Drawing.Color.DimGray
        Me.Label30.Location = New System.Drawing.Point(3, 94)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(123, 26)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Spouse Name"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label31.AutoSize = True
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label31.ForeColor = System.Drawing.Color.DimGray
        Me.Label31.Location = New System.Drawing.Point(3, 120)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(123, 26)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Education"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TextBoxSpouseName.BackColor = System.Drawing.Color.White
        Me.TextBoxSpouseName.Location = New System.Drawing.Point(132, 97)
        Me.TextBoxSpouseName.MaxLength = 45
        Me.TextBoxSpouseName.Name = "TextBoxSpouseName"
        Me.TextBoxSpouseName.ReadOnly = True
        Me.TextBoxSpouseName.Size = New System.Drawing.Size(463, 20)
        Me.TextBoxSpouseName.TabIndex = 15
        Me.TextBoxEducation.BackColor = System.Drawing.Color.White
        Me.TextBoxEducation.Location = New System.Drawing.Point(132, 123)
        Me.TextBoxEducation.MaxLength = 30
        Me.TextBoxEducation.Name = "TextBoxEducation"
        Me.TextBoxEducation.ReadOnly = True
        Me.TextBoxEducation.Size = New System.Drawing.Size(463, 20)
        Me.TextBoxEducation.TabIndex = 16
        Me.Label32.AutoSize = True
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.ForeColor = System.Drawing.Color.DimGray
        Me.Label32.Location = New System.Drawing.Point(3, 146)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(123, 30)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "Occupation/Profession"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TextBoxOccupation.BackColor = System.Drawing.Color.White
        Me.TextBoxOccupation.Location = New System.Drawing.Point(132, 149)
        Me.TextBoxOccupation.MaxLength = 30
        Me.TextBoxOccupation.Name = "TextBoxOccupation"
        Me.TextBoxOccupation.ReadOnly = True
        Me.TextBoxOccupation.Size = New System.Drawing.Size(463, 20)
        Me.TextBoxOccupation.TabIndex = 17
        Me.Label33.AutoSize = True
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.ForeColor = System.Drawing.Color.DimGray
        Me.Label33.Location = New System.Drawing.Point(3, 20)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(123, 26)
        Me.Label33.TabIndex = 6
        Me.Label33.Text = "Birthdate"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.DateTimePickerBirthdate.Enabled = False
        Me.DateTimePickerBirthdate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerBirthdate.Location = New System.Drawing.Point(132, 23)
        Me.DateTimePickerBirthdate.Name = "DateTimePickerBirthdate"
        Me.DateTimePickerBirthdate.Size = New System.Drawing.Size(200, 20)
        Me.DateTimePickerBirthdate.TabIndex = 12
        Me.Label34.AutoSize = True
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.ForeColor = System.Drawing.Color.DimGray
        Me.Label34.Location = New System.Drawing.Point(3, 46)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(123, 24)
        Me.Label34.TabIndex = 8
        Me.Label34.Text = "Gender"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.Label35.AutoSize = True
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.ForeColor = System.Drawing.Color.DimGray
        Me.Label35.Location = New System.Drawing.Point(3, 70)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(123, 24)
        Me.Label35.TabIndex = 10
        Me.Label35.Text = "Civil Status"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.TabPageBusiness.Controls.Add(Me.TableLayoutPanelBusiness)
        Me.TabPageBusiness.Location = New System.Drawing.Point(4, 34)
        Me.TabPageBusiness.Name = "TabPageBusiness"
        Me.TabPageBusiness.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBusiness.Size = New System.Drawing.Size(871, 413)
        Me.TabPageBusiness.TabIndex = 12
        Me.TabPageBusiness.Text = "Business"
        Me.TabPageBusiness.UseVisualStyleBackColor = True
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
        Me.TableLayoutPanelBusiness.Size = New System.Drawing.Size(865, 407)
        Me.TableLayoutPanelBusiness.TabIndex = 1
        Me.Label36.AutoSize = True
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label36.ForeColor = System.Drawing.Color.DimGray
        Me.Label36.Location = New System.Drawing.Point(3, 20)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(94, 22)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "Business Name"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label37.AutoSize = True
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label37.ForeColor = System.Drawing.Color.DimGray
        Me.Label37.Location = New System.Drawing.Point(3, 42)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(94, 22)
        Me.Label37.TabIndex = 1
        Me.Label37.Text = "Business Type"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label38.AutoSize = True
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label38.ForeColor = System.Drawing.Color.DimGray
        Me.Label38.Location = New System.Drawing.Point(3, 64)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(94, 22)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "Street"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label39.AutoSize = True
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.ForeColor = System.Drawing.Color.DimGray
        Me.Label39.Location = New System.Drawing.Point(3, 86)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(94, 22)
        Me.Label39.TabIndex = 3
        Me.Label39.Text = "Town/Village"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label40.AutoSize = True
        Me.Label40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label40.ForeColor = System.Drawing.Color.DimGray
        Me.Label40.Location = New System.Drawing.Point(3, 108)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(94, 22)
        Me.Label40.TabIndex = 4
        Me.Label40.Text = "City/Province"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label41.AutoSize = True
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label41.ForeColor = System.Drawing.Color.DimGray
        Me.Label41.Location = New System.Drawing.Point(3, 130)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(94, 22)
        Me.Label41.TabIndex = 5
        Me.Label41.Text = "Country"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label42.AutoSize = True
        Me.Label42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label42.ForeColor = System.Drawing.Color.DimGray
        Me.Label42.Location = New System.Drawing.Point(3, 152)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(94, 22)
        Me.Label42.TabIndex = 6
        Me.Label42.Text = "Zip code"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label43.AutoSize = True
        Me.Label43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label43.ForeColor = System.Drawing.Color.DimGray
        Me.Label43.Location = New System.Drawing.Point(3, 174)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(94, 22)
        Me.Label43.TabIndex = 7
        Me.Label43.Text = "Telephone"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label44.AutoSize = True
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label44.ForeColor = System.Drawing.Color.DimGray
        Me.Label44.Location = New System.Drawing.Point(3, 196)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(94, 22)
        Me.Label44.TabIndex = 8
        Me.Label44.Text = "Fax"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TextBoxBusinessName.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessName.Location = New System.Drawing.Point(100, 20)
        Me.TextBoxBusinessName.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessName.MaxLength = 30
        Me.TextBoxBusinessName.Name = "TextBoxBusinessName"
        Me.TextBoxBusinessName.ReadOnly = True
        Me.TextBoxBusinessName.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxBusinessName.TabIndex = 9
        Me.TextBoxBusinessType.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessType.Location = New System.Drawing.Point(100, 42)
        Me.TextBoxBusinessType.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessType.MaxLength = 30
        Me.TextBoxBusinessType.Name = "TextBoxBusinessType"
        Me.TextBoxBusinessType.ReadOnly = True
        Me.TextBoxBusinessType.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxBusinessType.TabIndex = 10
        Me.TextBoxBusinessStreet.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessStreet.Location = New System.Drawing.Point(100, 64)
        Me.TextBoxBusinessStreet.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessStreet.MaxLength = 30
        Me.TextBoxBusinessStreet.Name = "TextBoxBusinessStreet"
        Me.TextBoxBusinessStreet.ReadOnly = True
        Me.TextBoxBusinessStreet.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxBusinessStreet.TabIndex = 11
        Me.TextBoxBusinessTown.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessTown.Location = New System.Drawing.Point(100, 86)
        Me.TextBoxBusinessTown.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessTown.MaxLength = 30
        Me.TextBoxBusinessTown.Name = "TextBoxBusinessTown"
        Me.TextBoxBusinessTown.ReadOnly = True
        Me.TextBoxBusinessTown.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxBusinessTown.TabIndex = 12
        Me.TextBoxBusinessCity.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessCity.Location = New System.Drawing.Point(100, 108)
        Me.TextBoxBusinessCity.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessCity.MaxLength = 30
        Me.TextBoxBusinessCity.Name = "TextBoxBusinessCity"
        Me.TextBoxBusinessCity.ReadOnly = True
        Me.TextBoxBusinessCity.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxBusinessCity.TabIndex = 13
        Me.TextBoxBusinessCountry.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessCountry.Location = New System.Drawing.Point(100, 130)
        Me.TextBoxBusinessCountry.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessCountry.MaxLength = 30
        Me.TextBoxBusinessCountry.Name = "TextBoxBusinessCountry"
        Me.TextBoxBusinessCountry.ReadOnly = True
        Me.TextBoxBusinessCountry.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxBusinessCountry.TabIndex = 14
        Me.TextBoxBusinessZipcode.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessZipcode.Location = New System.Drawing.Point(100, 152)
        Me.TextBoxBusinessZipcode.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessZipcode.MaxLength = 10
        Me.TextBoxBusinessZipcode.Name = "TextBoxBusinessZipcode"
        Me.TextBoxBusinessZipcode.ReadOnly = True
        Me.TextBoxBusinessZipcode.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxBusinessZipcode.TabIndex = 15
        Me.TextBoxBusinessTelephone.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessTelephone.Location = New System.Drawing.Point(100, 174)
        Me.TextBoxBusinessTelephone.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessTelephone.MaxLength = 30
        Me.TextBoxBusinessTelephone.Name = "TextBoxBusinessTelephone"
        Me.TextBoxBusinessTelephone.ReadOnly = True
        Me.TextBoxBusinessTelephone.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxBusinessTelephone.TabIndex = 16
        Me.TextBoxBusinessFax.BackColor = System.Drawing.Color.White
        Me.TextBoxBusinessFax.Location = New System.Drawing.Point(100, 196)
        Me.TextBoxBusinessFax.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.TextBoxBusinessFax.MaxLength = 30
        Me.TextBoxBusinessFax.Name = "TextBoxBusinessFax"
        Me.TextBoxBusinessFax.ReadOnly = True
        Me.TextBoxBusinessFax.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxBusinessFax.TabIndex = 17
        Me.TabPageContactNumbers.Controls.Add(Me.TableLayoutPanelContact)
        Me.TabPageContactNumbers.Location = New System.Drawing.Point(4, 34)
        Me.TabPageContactNumbers.Name = "TabPageContactNumbers"
        Me.TabPageContactNumbers.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageContactNumbers.Size = New System.Drawing.Size(871, 413)
        Me.TabPageContactNumbers.TabIndex = 13
        Me.TabPageContactNumbers.Text = "Contact Numbers"
        Me.TabPageContactNumbers.UseVisualStyleBackColor = True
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
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanelContact.RowStyles.Add(New System.Windows.Forms.RowStyle)
    End Sub

End Class
