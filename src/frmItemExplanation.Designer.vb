<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemExplanation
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
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.TextBoxExplanation = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelCredit = New System.Windows.Forms.Label()
        Me.LabelDebit = New System.Windows.Forms.Label()
        Me.Labelgl4_name = New System.Windows.Forms.Label()
        Me.LabelClient_name = New System.Windows.Forms.Label()
        Me.Labelgl4_code = New System.Windows.Forms.Label()
        Me.LabelClient_code = New System.Windows.Forms.Label()
        Me.LabelAccount_ref = New System.Windows.Forms.Label()
        Me.LabelLoan_ref = New System.Windows.Forms.Label()
        Me.LabelItem_number = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxExplanation, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(674, 290)
        Me.TableLayoutPanel1.TabIndex = 0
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
        Me.LabelTitle.Size = New System.Drawing.Size(674, 35)
        Me.LabelTitle.TabIndex = 2
        Me.LabelTitle.Text = "Item Explanation"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBoxExplanation
        '
        Me.TextBoxExplanation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxExplanation.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxExplanation.Location = New System.Drawing.Point(3, 38)
        Me.TextBoxExplanation.MaxLength = 150
        Me.TextBoxExplanation.Multiline = True
        Me.TextBoxExplanation.Name = "TextBoxExplanation"
        Me.TextBoxExplanation.Size = New System.Drawing.Size(668, 123)
        Me.TextBoxExplanation.TabIndex = 3
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonClose, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSave, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonDelete, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 226)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(668, 41)
        Me.TableLayoutPanel2.TabIndex = 4
        '
        'ButtonClose
        '
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Location = New System.Drawing.Point(545, 3)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(100, 35)
        Me.ButtonClose.TabIndex = 0
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(439, 3)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(100, 35)
        Me.ButtonSave.TabIndex = 1
        Me.ButtonSave.Text = "&Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Location = New System.Drawing.Point(333, 3)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(100, 35)
        Me.ButtonDelete.TabIndex = 2
        Me.ButtonDelete.Text = "Delete"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.ColumnCount = 11
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.LabelCredit, 9, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelDebit, 8, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Labelgl4_name, 7, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelClient_name, 5, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Labelgl4_code, 6, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelClient_code, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelAccount_ref, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelLoan_ref, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelItem_number, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 7, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 8, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 9, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 187)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(668, 33)
        Me.TableLayoutPanel3.TabIndex = 5
        '
        'LabelCredit
        '
        Me.LabelCredit.AutoSize = True
        Me.LabelCredit.Location = New System.Drawing.Point(475, 20)
        Me.LabelCredit.Name = "LabelCredit"
        Me.LabelCredit.Size = New System.Drawing.Size(34, 13)
        Me.LabelCredit.TabIndex = 0
        Me.LabelCredit.Text = "Credit"
        '
        'LabelDebit
        '
        Me.LabelDebit.AutoSize = True
        Me.LabelDebit.Location = New System.Drawing.Point(437, 20)
        Me.LabelDebit.Name = "LabelDebit"
        Me.LabelDebit.Size = New System.Drawing.Size(32, 13)
        Me.LabelDebit.TabIndex = 1
        Me.LabelDebit.Text = "Debit"
        '
        'Labelgl4_name
        '
        Me.Labelgl4_name.AutoSize = True
        Me.Labelgl4_name.Location = New System.Drawing.Point(378, 20)
        Me.Labelgl4_name.Name = "Labelgl4_name"
        Me.Labelgl4_name.Size = New System.Drawing.Size(53, 13)
        Me.Labelgl4_name.TabIndex = 2
        Me.Labelgl4_name.Text = "gl4_name"
        '
        'LabelClient_name
        '
        Me.LabelClient_name.AutoSize = True
        Me.LabelClient_name.Location = New System.Drawing.Point(251, 20)
        Me.LabelClient_name.Name = "LabelClient_name"
        Me.LabelClient_name.Size = New System.Drawing.Size(64, 13)
        Me.LabelClient_name.TabIndex = 3
        Me.LabelClient_name.Text = "client_name"
        '
        'Labelgl4_code
        '
        Me.Labelgl4_code.AutoSize = True
        Me.Labelgl4_code.Location = New System.Drawing.Point(321, 20)
        Me.Labelgl4_code.Name = "Labelgl4_code"
        Me.Labelgl4_code.Size = New System.Drawing.Size(51, 13)
        Me.Labelgl4_code.TabIndex = 4
        Me.Labelgl4_code.Text = "gl4_code"
        '
        'LabelClient_code
        '
        Me.LabelClient_code.AutoSize = True
        Me.LabelClient_code.Location = New System.Drawing.Point(183, 20)
        Me.LabelClient_code.Name = "LabelClient_code"
        Me.LabelClient_code.Size = New System.Drawing.Size(62, 13)
        Me.LabelClient_code.TabIndex = 5
        Me.LabelClient_code.Text = "client_code"
        '
        'LabelAccount_ref
        '
        Me.LabelAccount_ref.AutoSize = True
        Me.LabelAccount_ref.Location = New System.Drawing.Point(113, 20)
        Me.LabelAccount_ref.Name = "LabelAccount_ref"
        Me.LabelAccount_ref.Size = New System.Drawing.Size(64, 13)
        Me.LabelAccount_ref.TabIndex = 6
        Me.LabelAccount_ref.Text = "account_ref"
        '
        'LabelLoan_ref
        '
        Me.LabelLoan_ref.AutoSize = True
        Me.LabelLoan_ref.Location = New System.Drawing.Point(56, 20)
        Me.LabelLoan_ref.Name = "LabelLoan_ref"
        Me.LabelLoan_ref.Size = New System.Drawing.Size(45, 13)
        Me.LabelLoan_ref.TabIndex = 7
        Me.LabelLoan_ref.Text = "loan_ref"
        '
        'LabelItem_number
        '
        Me.LabelItem_number.AutoSize = True
        Me.LabelItem_number.Location = New System.Drawing.Point(23, 20)
        Me.LabelItem_number.Name = "LabelItem_number"
        Me.LabelItem_number.Size = New System.Drawing.Size(26, 13)
        Me.LabelItem_number.TabIndex = 8
        Me.LabelItem_number.Text = "item"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(23, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Item"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(56, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Loan Ref"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(113, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Acct Ref"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(183, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Code"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Green
        Me.Label5.Location = New System.Drawing.Point(251, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Name"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(321, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "GL Code"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Green
        Me.Label7.Location = New System.Drawing.Point(378, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Title"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Green
        Me.Label8.Location = New System.Drawing.Point(437, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Debit"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Green
        Me.Label9.Location = New System.Drawing.Point(475, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Credit"
        '
        'frmItemExplanation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(684, 300)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmItemExplanation"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Item Explanation"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents TextBoxExplanation As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelCredit As System.Windows.Forms.Label
    Friend WithEvents LabelDebit As System.Windows.Forms.Label
    Friend WithEvents Labelgl4_name As System.Windows.Forms.Label
    Friend WithEvents LabelClient_name As System.Windows.Forms.Label
    Friend WithEvents Labelgl4_code As System.Windows.Forms.Label
    Friend WithEvents LabelClient_code As System.Windows.Forms.Label
    Friend WithEvents LabelAccount_ref As System.Windows.Forms.Label
    Friend WithEvents LabelLoan_ref As System.Windows.Forms.Label
    Friend WithEvents LabelItem_number As System.Windows.Forms.Label
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
