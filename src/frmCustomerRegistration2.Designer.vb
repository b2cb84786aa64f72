<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomerRegistration2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.Label_client_code = New System.Windows.Forms.Label
        Me.TextBox_client_code = New System.Windows.Forms.TextBox
        Me.Label_company_name = New System.Windows.Forms.Label
        Me.TextBox_company_name = New System.Windows.Forms.TextBox
        Me.Label_email = New System.Windows.Forms.Label
        Me.TextBox_email = New System.Windows.Forms.TextBox
        Me.Label_firstname = New System.Windows.Forms.Label
        Me.TextBox_firstname = New System.Windows.Forms.TextBox
        Me.Label_contact_position = New System.Windows.Forms.Label
        Me.TextBox_contact_position = New System.Windows.Forms.TextBox
        Me.Label_company_address1 = New System.Windows.Forms.Label
        Me.TextBox_company_address1 = New System.Windows.Forms.TextBox
        Me.Label_company_address2 = New System.Windows.Forms.Label
        Me.TextBox_company_address2 = New System.Windows.Forms.TextBox
        Me.Label_company_address3 = New System.Windows.Forms.Label
        Me.TextBox_company_address3 = New System.Windows.Forms.TextBox
        Me.Label_region = New System.Windows.Forms.Label
        Me.TextBox_region = New System.Windows.Forms.TextBox
        Me.Label_company_country = New System.Windows.Forms.Label
        Me.TextBox_company_country = New System.Windows.Forms.TextBox
        Me.Label_zipcode = New System.Windows.Forms.Label
        Me.TextBox_zipcode = New System.Windows.Forms.TextBox
        Me.Label_mobilephone = New System.Windows.Forms.Label
        Me.TextBox_mobilephone = New System.Windows.Forms.TextBox
        Me.Label_telephone = New System.Windows.Forms.Label
        Me.TextBox_telephone = New System.Windows.Forms.TextBox
        Me.Label_website = New System.Windows.Forms.Label
        Me.TextBox_website = New System.Windows.Forms.TextBox
        Me.Label_businesstype = New System.Windows.Forms.Label
        Me.TextBox_businesstype = New System.Windows.Forms.TextBox
        Me.Label_subscription_plan = New System.Windows.Forms.Label
        Me.TextBox_subscription_plan = New System.Windows.Forms.TextBox
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.btnClose = New System.Windows.Forms.Button
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.SetColumnSpan(Me.LabelTitle, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_client_code, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_client_code, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_company_name, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_company_name, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_email, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_email, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_firstname, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_firstname, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_contact_position, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_contact_position, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_company_address1, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_company_address1, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_company_address2, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_company_address2, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_company_address3, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_company_address3, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_region, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_region, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_company_country, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_company_country, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_zipcode, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_zipcode, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_mobilephone, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_mobilephone, 1, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_telephone, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_telephone, 1, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_website, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_website, 1, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_businesstype, 0, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_businesstype, 1, 15)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_subscription_plan, 0, 16)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_subscription_plan, 1, 16)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 17)
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 18
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(520, 500)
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
        Me.LabelTitle.Text = "Customer Registration"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_client_code
        '
        Me.Label_client_code.AutoSize = True
        Me.Label_client_code.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_client_code.Name = "Label_client_code"
        Me.Label_client_code.Text = "Client Code"
        Me.Label_client_code.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_client_code
        '
        Me.TextBox_client_code.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_client_code.MaxLength = 100
        Me.TextBox_client_code.Name = "TextBox_client_code"
        Me.TextBox_client_code.TabIndex = 1
        '
        'Label_company_name
        '
        Me.Label_company_name.AutoSize = True
        Me.Label_company_name.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_company_name.Name = "Label_company_name"
        Me.Label_company_name.Text = "Company Name"
        Me.Label_company_name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_company_name
        '
        Me.TextBox_company_name.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_company_name.MaxLength = 100
        Me.TextBox_company_name.Name = "TextBox_company_name"
        Me.TextBox_company_name.TabIndex = 2
        '
        'Label_email
        '
        Me.Label_email.AutoSize = True
        Me.Label_email.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_email.Name = "Label_email"
        Me.Label_email.Text = "Email"
        Me.Label_email.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_email
        '
        Me.TextBox_email.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_email.MaxLength = 100
        Me.TextBox_email.Name = "TextBox_email"
        Me.TextBox_email.TabIndex = 3
        '
        'Label_firstname
        '
        Me.Label_firstname.AutoSize = True
        Me.Label_firstname.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_firstname.Name = "Label_firstname"
        Me.Label_firstname.Text = "Contact Person"
        Me.Label_firstname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_firstname
        '
        Me.TextBox_firstname.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_firstname.MaxLength = 100
        Me.TextBox_firstname.Name = "TextBox_firstname"
        Me.TextBox_firstname.TabIndex = 4
        '
        'Label_contact_position
        '
        Me.Label_contact_position.AutoSize = True
        Me.Label_contact_position.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_contact_position.Name = "Label_contact_position"
        Me.Label_contact_position.Text = "Position"
        Me.Label_contact_position.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_contact_position
        '
        Me.TextBox_contact_position.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_contact_position.MaxLength = 100
        Me.TextBox_contact_position.Name = "TextBox_contact_position"
        Me.TextBox_contact_position.TabIndex = 5
        '
        'Label_company_address1
        '
        Me.Label_company_address1.AutoSize = True
        Me.Label_company_address1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_company_address1.Name = "Label_company_address1"
        Me.Label_company_address1.Text = "Address 1"
        Me.Label_company_address1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_company_address1
        '
        Me.TextBox_company_address1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_company_address1.MaxLength = 100
        Me.TextBox_company_address1.Name = "TextBox_company_address1"
        Me.TextBox_company_address1.TabIndex = 6
        '
        'Label_company_address2
        '
        Me.Label_company_address2.AutoSize = True
        Me.Label_company_address2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_company_address2.Name = "Label_company_address2"
        Me.Label_company_address2.Text = "Address 2"
        Me.Label_company_address2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_company_address2
        '
        Me.TextBox_company_address2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_company_address2.MaxLength = 100
        Me.TextBox_company_address2.Name = "TextBox_company_address2"
        Me.TextBox_company_address2.TabIndex = 7
        '
        'Label_company_address3
        '
        Me.Label_company_address3.AutoSize = True
        Me.Label_company_address3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_company_address3.Name = "Label_company_address3"
        Me.Label_company_address3.Text = "Address 3"
        Me.Label_company_address3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_company_address3
        '
        Me.TextBox_company_address3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_company_address3.MaxLength = 100
        Me.TextBox_company_address3.Name = "TextBox_company_address3"
        Me.TextBox_company_address3.TabIndex = 8
        '
        'Label_region
        '
        Me.Label_region.AutoSize = True
        Me.Label_region.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_region.Name = "Label_region"
        Me.Label_region.Text = "Region"
        Me.Label_region.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_region
        '
        Me.TextBox_region.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_region.MaxLength = 100
        Me.TextBox_region.Name = "TextBox_region"
        Me.TextBox_region.TabIndex = 9
        '
        'Label_company_country
        '
        Me.Label_company_country.AutoSize = True
        Me.Label_company_country.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_company_country.Name = "Label_company_country"
        Me.Label_company_country.Text = "Country"
        Me.Label_company_country.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_company_country
        '
        Me.TextBox_company_country.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_company_country.MaxLength = 100
        Me.TextBox_company_country.Name = "TextBox_company_country"
        Me.TextBox_company_country.TabIndex = 10
        '
        'Label_zipcode
        '
        Me.Label_zipcode.AutoSize = True
        Me.Label_zipcode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_zipcode.Name = "Label_zipcode"
        Me.Label_zipcode.Text = "Zip Code"
        Me.Label_zipcode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_zipcode
        '
        Me.TextBox_zipcode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_zipcode.MaxLength = 100
        Me.TextBox_zipcode.Name = "TextBox_zipcode"
        Me.TextBox_zipcode.TabIndex = 11
        '
        'Label_mobilephone
        '
        Me.Label_mobilephone.AutoSize = True
        Me.Label_mobilephone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_mobilephone.Name = "Label_mobilephone"
        Me.Label_mobilephone.Text = "Mobile Phone"
        Me.Label_mobilephone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_mobilephone
        '
        Me.TextBox_mobilephone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_mobilephone.MaxLength = 100
        Me.TextBox_mobilephone.Name = "TextBox_mobilephone"
        Me.TextBox_mobilephone.TabIndex = 12
        '
        'Label_telephone
        '
        Me.Label_telephone.AutoSize = True
        Me.Label_telephone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_telephone.Name = "Label_telephone"
        Me.Label_telephone.Text = "Telephone"
        Me.Label_telephone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_telephone
        '
        Me.TextBox_telephone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_telephone.MaxLength = 100
        Me.TextBox_telephone.Name = "TextBox_telephone"
        Me.TextBox_telephone.TabIndex = 13
        '
        'Label_website
        '
        Me.Label_website.AutoSize = True
        Me.Label_website.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_website.Name = "Label_website"
        Me.Label_website.Text = "Website"
        Me.Label_website.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_website
        '
        Me.TextBox_website.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_website.MaxLength = 100
        Me.TextBox_website.Name = "TextBox_website"
        Me.TextBox_website.TabIndex = 14
        '
        'Label_businesstype
        '
        Me.Label_businesstype.AutoSize = True
        Me.Label_businesstype.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_businesstype.Name = "Label_businesstype"
        Me.Label_businesstype.Text = "Business Type"
        Me.Label_businesstype.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_businesstype
        '
        Me.TextBox_businesstype.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_businesstype.MaxLength = 100
        Me.TextBox_businesstype.Name = "TextBox_businesstype"
        Me.TextBox_businesstype.TabIndex = 15
        '
        'Label_subscription_plan
        '
        Me.Label_subscription_plan.AutoSize = True
        Me.Label_subscription_plan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_subscription_plan.Name = "Label_subscription_plan"
        Me.Label_subscription_plan.Text = "Subscription Plan"
        Me.Label_subscription_plan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_subscription_plan
        '
        Me.TextBox_subscription_plan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_subscription_plan.MaxLength = 100
        Me.TextBox_subscription_plan.Name = "TextBox_subscription_plan"
        Me.TextBox_subscription_plan.TabIndex = 16
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnClose)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonSave)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.TabIndex = 40
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 29)
        Me.btnClose.TabIndex = 42
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 29)
        Me.ButtonSave.TabIndex = 41
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'frmCustomerRegistration2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(530, 510)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "frmCustomerRegistration2"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Text = "Customer Registration"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents Label_client_code As System.Windows.Forms.Label
    Friend WithEvents TextBox_client_code As System.Windows.Forms.TextBox
    Friend WithEvents Label_company_name As System.Windows.Forms.Label
    Friend WithEvents TextBox_company_name As System.Windows.Forms.TextBox
    Friend WithEvents Label_email As System.Windows.Forms.Label
    Friend WithEvents TextBox_email As System.Windows.Forms.TextBox
    Friend WithEvents Label_firstname As System.Windows.Forms.Label
    Friend WithEvents TextBox_firstname As System.Windows.Forms.TextBox
    Friend WithEvents Label_contact_position As System.Windows.Forms.Label
    Friend WithEvents TextBox_contact_position As System.Windows.Forms.TextBox
    Friend WithEvents Label_company_address1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_company_address1 As System.Windows.Forms.TextBox
    Friend WithEvents Label_company_address2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_company_address2 As System.Windows.Forms.TextBox
    Friend WithEvents Label_company_address3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_company_address3 As System.Windows.Forms.TextBox
    Friend WithEvents Label_region As System.Windows.Forms.Label
    Friend WithEvents TextBox_region As System.Windows.Forms.TextBox
    Friend WithEvents Label_company_country As System.Windows.Forms.Label
    Friend WithEvents TextBox_company_country As System.Windows.Forms.TextBox
    Friend WithEvents Label_zipcode As System.Windows.Forms.Label
    Friend WithEvents TextBox_zipcode As System.Windows.Forms.TextBox
    Friend WithEvents Label_mobilephone As System.Windows.Forms.Label
    Friend WithEvents TextBox_mobilephone As System.Windows.Forms.TextBox
    Friend WithEvents Label_telephone As System.Windows.Forms.Label
    Friend WithEvents TextBox_telephone As System.Windows.Forms.TextBox
    Friend WithEvents Label_website As System.Windows.Forms.Label
    Friend WithEvents TextBox_website As System.Windows.Forms.TextBox
    Friend WithEvents Label_businesstype As System.Windows.Forms.Label
    Friend WithEvents TextBox_businesstype As System.Windows.Forms.TextBox
    Friend WithEvents Label_subscription_plan As System.Windows.Forms.Label
    Friend WithEvents TextBox_subscription_plan As System.Windows.Forms.TextBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
End Class
