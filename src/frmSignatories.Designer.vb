<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSignatories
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
        Me.LabelHeading = New System.Windows.Forms.Label
        Me.LabelName = New System.Windows.Forms.Label
        Me.LabelPosition = New System.Windows.Forms.Label
        Me.TextBoxHeading1 = New System.Windows.Forms.TextBox
        Me.TextBoxName1 = New System.Windows.Forms.TextBox
        Me.TextBoxPosition1 = New System.Windows.Forms.TextBox
        Me.TextBoxHeading2 = New System.Windows.Forms.TextBox
        Me.TextBoxName2 = New System.Windows.Forms.TextBox
        Me.TextBoxPosition2 = New System.Windows.Forms.TextBox
        Me.TextBoxHeading3 = New System.Windows.Forms.TextBox
        Me.TextBoxName3 = New System.Windows.Forms.TextBox
        Me.TextBoxPosition3 = New System.Windows.Forms.TextBox
        Me.TextBoxHeading4 = New System.Windows.Forms.TextBox
        Me.TextBoxName4 = New System.Windows.Forms.TextBox
        Me.TextBoxPosition4 = New System.Windows.Forms.TextBox
        Me.TextBoxHeading5 = New System.Windows.Forms.TextBox
        Me.TextBoxName5 = New System.Windows.Forms.TextBox
        Me.TextBoxPosition5 = New System.Windows.Forms.TextBox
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
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.SetColumnSpan(Me.LabelTitle, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelHeading, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelName, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelPosition, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxHeading1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxName1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxPosition1, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxHeading2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxName2, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxPosition2, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxHeading3, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxName3, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxPosition3, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxHeading4, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxName4, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxPosition4, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxHeading5, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxName5, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBoxPosition5, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 7)
        Me.TableLayoutPanel1.SetColumnSpan(Me.FlowLayoutPanel1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(640, 260)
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
        Me.LabelTitle.Text = "Signatories"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelHeading
        '
        Me.LabelHeading.AutoSize = True
        Me.LabelHeading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelHeading.Name = "LabelHeading"
        Me.LabelHeading.Text = "Heading"
        Me.LabelHeading.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LabelName
        '
        Me.LabelName.AutoSize = True
        Me.LabelName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Text = "Name"
        Me.LabelName.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'LabelPosition
        '
        Me.LabelPosition.AutoSize = True
        Me.LabelPosition.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelPosition.Name = "LabelPosition"
        Me.LabelPosition.Text = "Position"
        Me.LabelPosition.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'TextBoxHeading1
        '
        Me.TextBoxHeading1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxHeading1.MaxLength = 100
        Me.TextBoxHeading1.Name = "TextBoxHeading1"
        Me.TextBoxHeading1.TabIndex = 1
        '
        'TextBoxName1
        '
        Me.TextBoxName1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxName1.MaxLength = 100
        Me.TextBoxName1.Name = "TextBoxName1"
        Me.TextBoxName1.TabIndex = 2
        '
        'TextBoxPosition1
        '
        Me.TextBoxPosition1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxPosition1.MaxLength = 100
        Me.TextBoxPosition1.Name = "TextBoxPosition1"
        Me.TextBoxPosition1.TabIndex = 3
        '
        'TextBoxHeading2
        '
        Me.TextBoxHeading2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxHeading2.MaxLength = 100
        Me.TextBoxHeading2.Name = "TextBoxHeading2"
        Me.TextBoxHeading2.TabIndex = 4
        '
        'TextBoxName2
        '
        Me.TextBoxName2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxName2.MaxLength = 100
        Me.TextBoxName2.Name = "TextBoxName2"
        Me.TextBoxName2.TabIndex = 5
        '
        'TextBoxPosition2
        '
        Me.TextBoxPosition2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxPosition2.MaxLength = 100
        Me.TextBoxPosition2.Name = "TextBoxPosition2"
        Me.TextBoxPosition2.TabIndex = 6
        '
        'TextBoxHeading3
        '
        Me.TextBoxHeading3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxHeading3.MaxLength = 100
        Me.TextBoxHeading3.Name = "TextBoxHeading3"
        Me.TextBoxHeading3.TabIndex = 7
        '
        'TextBoxName3
        '
        Me.TextBoxName3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxName3.MaxLength = 100
        Me.TextBoxName3.Name = "TextBoxName3"
        Me.TextBoxName3.TabIndex = 8
        '
        'TextBoxPosition3
        '
        Me.TextBoxPosition3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxPosition3.MaxLength = 100
        Me.TextBoxPosition3.Name = "TextBoxPosition3"
        Me.TextBoxPosition3.TabIndex = 9
        '
        'TextBoxHeading4
        '
        Me.TextBoxHeading4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxHeading4.MaxLength = 100
        Me.TextBoxHeading4.Name = "TextBoxHeading4"
        Me.TextBoxHeading4.TabIndex = 10
        '
        'TextBoxName4
        '
        Me.TextBoxName4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxName4.MaxLength = 100
        Me.TextBoxName4.Name = "TextBoxName4"
        Me.TextBoxName4.TabIndex = 11
        '
        'TextBoxPosition4
        '
        Me.TextBoxPosition4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxPosition4.MaxLength = 100
        Me.TextBoxPosition4.Name = "TextBoxPosition4"
        Me.TextBoxPosition4.TabIndex = 12
        '
        'TextBoxHeading5
        '
        Me.TextBoxHeading5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxHeading5.MaxLength = 100
        Me.TextBoxHeading5.Name = "TextBoxHeading5"
        Me.TextBoxHeading5.TabIndex = 13
        '
        'TextBoxName5
        '
        Me.TextBoxName5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxName5.MaxLength = 100
        Me.TextBoxName5.Name = "TextBoxName5"
        Me.TextBoxName5.TabIndex = 14
        '
        'TextBoxPosition5
        '
        Me.TextBoxPosition5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBoxPosition5.MaxLength = 100
        Me.TextBoxPosition5.Name = "TextBoxPosition5"
        Me.TextBoxPosition5.TabIndex = 15
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnClose)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonSave)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.TabIndex = 20
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 29)
        Me.btnClose.TabIndex = 22
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 29)
        Me.ButtonSave.TabIndex = 21
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'frmSignatories
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(650, 270)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSignatories"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Signatories"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents LabelHeading As System.Windows.Forms.Label
    Friend WithEvents LabelName As System.Windows.Forms.Label
    Friend WithEvents LabelPosition As System.Windows.Forms.Label
    Friend WithEvents TextBoxHeading1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxName1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPosition1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHeading2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxName2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPosition2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHeading3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxName3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPosition3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHeading4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxName4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPosition4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHeading5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxName5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPosition5 As System.Windows.Forms.TextBox
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
End Class
