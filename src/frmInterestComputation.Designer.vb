<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInterestComputation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInterestComputation))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.btnClose = New System.Windows.Forms.Button
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBoxNumberDays = New System.Windows.Forms.TextBox
        Me.TextBoxInterestRate = New System.Windows.Forms.TextBox
        Me.TextBoxLoanLastBalance = New System.Windows.Forms.TextBox
        Me.TextBoxComputedInterest = New System.Windows.Forms.TextBox
        Me.DateTimePickerCurrentDate = New System.Windows.Forms.DateTimePicker
        Me.DateTimePickerLastDate = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBoxInterestType = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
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
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(267, 312)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 2, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 248)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(261, 61)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(138, 13)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 35)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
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
        Me.LabelTitle.Size = New System.Drawing.Size(267, 25)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Interest Computation"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 1, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxNumberDays, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxInterestRate, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxLoanLastBalance, 2, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxComputedInterest, 2, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.DateTimePickerCurrentDate, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.DateTimePickerLastDate, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBoxInterestType, 2, 5)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 28)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 9
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(255, 214)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Current Date"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Last Payment Date"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Number of Days"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Interest Rate"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Loan Last Balance"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Computed Interest"
        '
        'TextBoxNumberDays
        '
        Me.TextBoxNumberDays.BackColor = System.Drawing.Color.White
        Me.TextBoxNumberDays.Location = New System.Drawing.Point(126, 75)
        Me.TextBoxNumberDays.Name = "TextBoxNumberDays"
        Me.TextBoxNumberDays.ReadOnly = True
        Me.TextBoxNumberDays.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxNumberDays.TabIndex = 8
        Me.TextBoxNumberDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxInterestRate
        '
        Me.TextBoxInterestRate.BackColor = System.Drawing.Color.White
        Me.TextBoxInterestRate.Location = New System.Drawing.Point(126, 101)
        Me.TextBoxInterestRate.Name = "TextBoxInterestRate"
        Me.TextBoxInterestRate.ReadOnly = True
        Me.TextBoxInterestRate.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxInterestRate.TabIndex = 9
        Me.TextBoxInterestRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxLoanLastBalance
        '
        Me.TextBoxLoanLastBalance.BackColor = System.Drawing.Color.White
        Me.TextBoxLoanLastBalance.Location = New System.Drawing.Point(126, 153)
        Me.TextBoxLoanLastBalance.Name = "TextBoxLoanLastBalance"
        Me.TextBoxLoanLastBalance.ReadOnly = True
        Me.TextBoxLoanLastBalance.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxLoanLastBalance.TabIndex = 10
        Me.TextBoxLoanLastBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxComputedInterest
        '
        Me.TextBoxComputedInterest.BackColor = System.Drawing.Color.Yellow
        Me.TextBoxComputedInterest.Location = New System.Drawing.Point(126, 179)
        Me.TextBoxComputedInterest.Name = "TextBoxComputedInterest"
        Me.TextBoxComputedInterest.ReadOnly = True
        Me.TextBoxComputedInterest.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxComputedInterest.TabIndex = 11
        Me.TextBoxComputedInterest.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DateTimePickerCurrentDate
        '
        Me.DateTimePickerCurrentDate.Enabled = False
        Me.DateTimePickerCurrentDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerCurrentDate.Location = New System.Drawing.Point(126, 23)
        Me.DateTimePickerCurrentDate.Name = "DateTimePickerCurrentDate"
        Me.DateTimePickerCurrentDate.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePickerCurrentDate.TabIndex = 12
        '
        'DateTimePickerLastDate
        '
        Me.DateTimePickerLastDate.Enabled = False
        Me.DateTimePickerLastDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerLastDate.Location = New System.Drawing.Point(126, 49)
        Me.DateTimePickerLastDate.Name = "DateTimePickerLastDate"
        Me.DateTimePickerLastDate.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePickerLastDate.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(23, 124)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Interest Type"
        '
        'TextBoxInterestType
        '
        Me.TextBoxInterestType.BackColor = System.Drawing.Color.White
        Me.TextBoxInterestType.Location = New System.Drawing.Point(126, 127)
        Me.TextBoxInterestType.Name = "TextBoxInterestType"
        Me.TextBoxInterestType.ReadOnly = True
        Me.TextBoxInterestType.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxInterestType.TabIndex = 15
        Me.TextBoxInterestType.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmInterestComputation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(271, 316)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInterestComputation"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Interest Computation"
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxNumberDays As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxInterestRate As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLoanLastBalance As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComputedInterest As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePickerCurrentDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickerLastDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBoxInterestType As System.Windows.Forms.TextBox
End Class
