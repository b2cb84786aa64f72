<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BasicFormProcessing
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
        Me.ButtonProcess = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.ButtonShow = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxOrNumber = New System.Windows.Forms.TextBox()
        Me.TextBoxFindInterest = New System.Windows.Forms.TextBox()
        Me.ButtonORNumber = New System.Windows.Forms.Button()
        Me.ButtonFindInterest = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxReplaceInterest = New System.Windows.Forms.TextBox()
        Me.ButtonSelectInterest = New System.Windows.Forms.Button()
        Me.CheckBoxDiminishing = New System.Windows.Forms.CheckBox()
        Me.TextBoxFindInterestCode = New System.Windows.Forms.TextBox()
        Me.TextBoxReplaceInterestCode = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridView1, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 239.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(784, 562)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonProcess, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ProgressBar1, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblStatus, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonShow, 1, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 500)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(778, 59)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(680, 23)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonProcess
        '
        Me.ButtonProcess.Location = New System.Drawing.Point(599, 23)
        Me.ButtonProcess.Name = "ButtonProcess"
        Me.ButtonProcess.Size = New System.Drawing.Size(75, 23)
        Me.ButtonProcess.TabIndex = 1
        Me.ButtonProcess.Text = "Process"
        Me.ButtonProcess.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.Red
        Me.ProgressBar1.Location = New System.Drawing.Point(393, 23)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(200, 15)
        Me.ProgressBar1.TabIndex = 2
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(393, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(45, 13)
        Me.lblStatus.TabIndex = 3
        Me.lblStatus.Text = "Process"
        '
        'ButtonShow
        '
        Me.ButtonShow.Location = New System.Drawing.Point(318, 23)
        Me.ButtonShow.Name = "ButtonShow"
        Me.ButtonShow.Size = New System.Drawing.Size(69, 23)
        Me.ButtonShow.TabIndex = 4
        Me.ButtonShow.Text = "Show"
        Me.ButtonShow.UseVisualStyleBackColor = True
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.SteelBlue
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(784, 25)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Basic Form Processing"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 6
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.1328!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 88.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.54974!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.31746!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxOrNumber, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxFindInterest, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonORNumber, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonFindInterest, 4, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxReplaceInterest, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonSelectInterest, 4, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBoxDiminishing, 3, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxFindInterestCode, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxReplaceInterestCode, 2, 3)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 28)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 6
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(755, 194)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cash Collection"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Interest to Find"
        '
        'TextBoxOrNumber
        '
        Me.TextBoxOrNumber.Location = New System.Drawing.Point(239, 23)
        Me.TextBoxOrNumber.Name = "TextBoxOrNumber"
        Me.TextBoxOrNumber.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxOrNumber.TabIndex = 2
        '
        'TextBoxFindInterest
        '
        Me.TextBoxFindInterest.Location = New System.Drawing.Point(239, 52)
        Me.TextBoxFindInterest.Name = "TextBoxFindInterest"
        Me.TextBoxFindInterest.Size = New System.Drawing.Size(271, 20)
        Me.TextBoxFindInterest.TabIndex = 3
        '
        'ButtonORNumber
        '
        Me.ButtonORNumber.Location = New System.Drawing.Point(516, 23)
        Me.ButtonORNumber.Name = "ButtonORNumber"
        Me.ButtonORNumber.Size = New System.Drawing.Size(99, 23)
        Me.ButtonORNumber.TabIndex = 4
        Me.ButtonORNumber.Text = "OR Number"
        Me.ButtonORNumber.UseVisualStyleBackColor = True
        '
        'ButtonFindInterest
        '
        Me.ButtonFindInterest.Location = New System.Drawing.Point(516, 52)
        Me.ButtonFindInterest.Name = "ButtonFindInterest"
        Me.ButtonFindInterest.Size = New System.Drawing.Size(99, 23)
        Me.ButtonFindInterest.TabIndex = 5
        Me.ButtonFindInterest.Text = "Find Interest"
        Me.ButtonFindInterest.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Interest to Replace"
        '
        'TextBoxReplaceInterest
        '
        Me.TextBoxReplaceInterest.Location = New System.Drawing.Point(239, 81)
        Me.TextBoxReplaceInterest.Name = "TextBoxReplaceInterest"
        Me.TextBoxReplaceInterest.Size = New System.Drawing.Size(271, 20)
        Me.TextBoxReplaceInterest.TabIndex = 7
        '
        'ButtonSelectInterest
        '
        Me.ButtonSelectInterest.Location = New System.Drawing.Point(516, 81)
        Me.ButtonSelectInterest.Name = "ButtonSelectInterest"
        Me.ButtonSelectInterest.Size = New System.Drawing.Size(99, 23)
        Me.ButtonSelectInterest.TabIndex = 8
        Me.ButtonSelectInterest.Text = "Select Interest"
        Me.ButtonSelectInterest.UseVisualStyleBackColor = True
        '
        'CheckBoxDiminishing
        '
        Me.CheckBoxDiminishing.AutoSize = True
        Me.CheckBoxDiminishing.Location = New System.Drawing.Point(239, 110)
        Me.CheckBoxDiminishing.Name = "CheckBoxDiminishing"
        Me.CheckBoxDiminishing.Size = New System.Drawing.Size(79, 17)
        Me.CheckBoxDiminishing.TabIndex = 10
        Me.CheckBoxDiminishing.Text = "Diminishing"
        Me.CheckBoxDiminishing.UseVisualStyleBackColor = True
        '
        'TextBoxFindInterestCode
        '
        Me.TextBoxFindInterestCode.Location = New System.Drawing.Point(151, 52)
        Me.TextBoxFindInterestCode.Name = "TextBoxFindInterestCode"
        Me.TextBoxFindInterestCode.Size = New System.Drawing.Size(82, 20)
        Me.TextBoxFindInterestCode.TabIndex = 11
        '
        'TextBoxReplaceInterestCode
        '
        Me.TextBoxReplaceInterestCode.Location = New System.Drawing.Point(151, 81)
        Me.TextBoxReplaceInterestCode.Name = "TextBoxReplaceInterestCode"
        Me.TextBoxReplaceInterestCode.Size = New System.Drawing.Size(82, 20)
        Me.TextBoxReplaceInterestCode.TabIndex = 12
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 241)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(778, 233)
        Me.DataGridView1.TabIndex = 3
        '
        'BasicFormProcessing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "BasicFormProcessing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Basic Form Processing"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents ButtonProcess As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxOrNumber As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFindInterest As System.Windows.Forms.TextBox
    Friend WithEvents ButtonORNumber As System.Windows.Forms.Button
    Friend WithEvents ButtonFindInterest As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBoxReplaceInterest As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSelectInterest As System.Windows.Forms.Button
    Friend WithEvents CheckBoxDiminishing As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonShow As System.Windows.Forms.Button
    Friend WithEvents TextBoxFindInterestCode As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxReplaceInterestCode As System.Windows.Forms.TextBox

End Class
