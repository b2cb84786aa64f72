<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBillingColumnInterface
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
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
    Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
    Me.btnClose = New System.Windows.Forms.Button()
    Me.LabelTitle = New System.Windows.Forms.Label()
    Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.ComboBoxClient_Code = New System.Windows.Forms.ComboBox()
    Me.ComboBoxAmount = New System.Windows.Forms.ComboBox()
    Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.ComboBoxAccountName = New System.Windows.Forms.ComboBox()
    Me.TableLayoutPanel1.SuspendLayout()
    Me.TableLayoutPanel2.SuspendLayout()
    Me.TableLayoutPanel3.SuspendLayout()
    Me.SuspendLayout()
    'TableLayoutPanel1
    Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
    Me.TableLayoutPanel1.ColumnCount = 1
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
    Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
    Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
    Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
    Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
    Me.TableLayoutPanel1.RowCount = 3
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    Me.TableLayoutPanel1.Size = New System.Drawing.Size(292, 233)
    Me.TableLayoutPanel1.TabIndex = 0
    'TableLayoutPanel2
    Me.TableLayoutPanel2.AutoSize = True
    Me.TableLayoutPanel2.ColumnCount = 4
    Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
    Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 2, 1)
    Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 181)
    Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
    Me.TableLayoutPanel2.RowCount = 3
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
    Me.TableLayoutPanel2.Size = New System.Drawing.Size(286, 49)
    Me.TableLayoutPanel2.TabIndex = 0
    'btnClose
    Me.btnClose.Location = New System.Drawing.Point(188, 13)
    Me.btnClose.Name = "btnClose"
    Me.btnClose.Size = New System.Drawing.Size(75, 23)
    Me.btnClose.TabIndex = 0
    Me.btnClose.Text = "Close"
    Me.btnClose.UseVisualStyleBackColor = True
    'LabelTitle
    Me.LabelTitle.BackColor = System.Drawing.Color.DimGray
    Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
    Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelTitle.ForeColor = System.Drawing.Color.White
    Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
    Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
    Me.LabelTitle.Name = "LabelTitle"
    Me.LabelTitle.Size = New System.Drawing.Size(292, 25)
    Me.LabelTitle.TabIndex = 1
    Me.LabelTitle.Text = "Import Column Interface"
    Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    'TableLayoutPanel3
    Me.TableLayoutPanel3.AutoSize = True
    Me.TableLayoutPanel3.ColumnCount = 5
    Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
    Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
    Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
    Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    Me.TableLayoutPanel3.Controls.Add(Me.Label1, 1, 2)
    Me.TableLayoutPanel3.Controls.Add(Me.Label7, 1, 0)
    Me.TableLayoutPanel3.Controls.Add(Me.Label8, 3, 0)
    Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxClient_Code, 3, 2)
    Me.TableLayoutPanel3.Controls.Add(Me.Label4, 1, 6)
    Me.TableLayoutPanel3.Controls.Add(Me.Label2, 1, 3)
    Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxAmount, 3, 6)
    Me.TableLayoutPanel3.Controls.Add(Me.ComboBoxAccountName, 3, 3)
    Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
    Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 28)
    Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
    Me.TableLayoutPanel3.RowCount = 11
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    Me.TableLayoutPanel3.Size = New System.Drawing.Size(286, 147)
    Me.TableLayoutPanel3.TabIndex = 2
    'Label1
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(24, 37)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(61, 13)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Client Code"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    'Label4
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(24, 91)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(43, 13)
    Me.Label4.TabIndex = 3
    Me.Label4.Text = "Amount"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    'Label7
    Me.Label7.AutoSize = True
    Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
    Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.ForeColor = System.Drawing.Color.Black
    Me.Label7.Location = New System.Drawing.Point(24, 0)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(116, 17)
    Me.Label7.TabIndex = 6
    Me.Label7.Text = "Data To Import"
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    'Label8
    Me.Label8.AutoSize = True
    Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.ForeColor = System.Drawing.Color.Black
    Me.Label8.Location = New System.Drawing.Point(154, 0)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(109, 17)
    Me.Label8.TabIndex = 7
    Me.Label8.Text = "Column Letter"
    'ComboBoxClient_Code
    Me.ComboBoxClient_Code.FormattingEnabled = True
    Me.ComboBoxClient_Code.Items.AddRange(New Object() {"", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
    Me.ComboBoxClient_Code.Location = New System.Drawing.Point(154, 40)
    Me.ComboBoxClient_Code.Name = "ComboBoxClient_Code"
    Me.ComboBoxClient_Code.Size = New System.Drawing.Size(36, 21)
    Me.ComboBoxClient_Code.TabIndex = 19
    'ComboBoxAmount
    Me.ComboBoxAmount.FormattingEnabled = True
    Me.ComboBoxAmount.Items.AddRange(New Object() {"", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
    Me.ComboBoxAmount.Location = New System.Drawing.Point(154, 94)
    Me.ComboBoxAmount.Name = "ComboBoxAmount"
    Me.ComboBoxAmount.Size = New System.Drawing.Size(36, 21)
    Me.ComboBoxAmount.TabIndex = 22
    'OpenFileDialog1
    Me.OpenFileDialog1.FileName = "OpenFileDialog1"
    'Label2
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(24, 64)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(64, 13)
    Me.Label2.TabIndex = 23
    Me.Label2.Text = "Client Name"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    'ComboBoxAccountName
    Me.ComboBoxAccountName.FormattingEnabled = True
    Me.ComboBoxAccountName.Items.AddRange(New Object() {"", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
    Me.ComboBoxAccountName.Location = New System.Drawing.Point(154, 67)
    Me.ComboBoxAccountName.Name = "ComboBoxAccountName"
    Me.ComboBoxAccountName.Size = New System.Drawing.Size(36, 21)
    Me.ComboBoxAccountName.TabIndex = 24
    'frmBillingColumnInterface
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.DimGray
    Me.ClientSize = New System.Drawing.Size(302, 243)
    Me.Controls.Add(Me.TableLayoutPanel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmBillingColumnInterface"
    Me.Padding = New System.Windows.Forms.Padding(5)
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Billing Column Interface"
    Me.TableLayoutPanel1.ResumeLayout(False)
    Me.TableLayoutPanel1.PerformLayout()
    Me.TableLayoutPanel2.ResumeLayout(False)
    Me.TableLayoutPanel3.ResumeLayout(False)
    Me.TableLayoutPanel3.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents btnClose As System.Windows.Forms.Button
  Friend WithEvents LabelTitle As System.Windows.Forms.Label
  Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
  Friend WithEvents ComboBoxClient_Code As System.Windows.Forms.ComboBox
  Friend WithEvents ComboBoxAmount As System.Windows.Forms.ComboBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents ComboBoxAccountName As System.Windows.Forms.ComboBox
End Class
