<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportAmortization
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
        Me.ButtonImportAmortization = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NumericUpDownDatePayment = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownPrincipal = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownInterest = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownServiceFee = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownAmortization = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownBalance = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxIncludeDate = New System.Windows.Forms.CheckBox()
        Me.CheckBoxIncludeServiceFee = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTotalLoanAmount = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.NumericUpDownDatePayment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownPrincipal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownInterest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownServiceFee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownAmortization, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(444, 306)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.DimGray
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonImportAmortization, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 1, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 247)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(444, 59)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(346, 23)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonImportAmortization
        '
        Me.ButtonImportAmortization.Location = New System.Drawing.Point(219, 23)
        Me.ButtonImportAmortization.Name = "ButtonImportAmortization"
        Me.ButtonImportAmortization.Size = New System.Drawing.Size(121, 23)
        Me.ButtonImportAmortization.TabIndex = 2
        Me.ButtonImportAmortization.Text = "Import Amortizaton"
        Me.ButtonImportAmortization.UseVisualStyleBackColor = True
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.DimGray
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(444, 25)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Import Amortization"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.AutoSize = True
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 1, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.NumericUpDownDatePayment, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.NumericUpDownPrincipal, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.NumericUpDownInterest, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.NumericUpDownServiceFee, 2, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.NumericUpDownAmortization, 2, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.NumericUpDownBalance, 2, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBoxIncludeDate, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBoxIncludeServiceFee, 3, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.CheckBoxTotalLoanAmount, 3, 7)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 25)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 8
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(444, 222)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Date Payment"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Principal"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Interest"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Service fee"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 151)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Amortization"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(25, 178)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Balance"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Coral
        Me.Label7.Location = New System.Drawing.Point(25, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Data To Import"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Coral
        Me.Label8.Location = New System.Drawing.Point(151, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Column Order"
        '
        'NumericUpDownDatePayment
        '
        Me.NumericUpDownDatePayment.Location = New System.Drawing.Point(151, 46)
        Me.NumericUpDownDatePayment.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDownDatePayment.Name = "NumericUpDownDatePayment"
        Me.NumericUpDownDatePayment.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDownDatePayment.TabIndex = 8
        '
        'NumericUpDownPrincipal
        '
        Me.NumericUpDownPrincipal.Location = New System.Drawing.Point(151, 73)
        Me.NumericUpDownPrincipal.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDownPrincipal.Name = "NumericUpDownPrincipal"
        Me.NumericUpDownPrincipal.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDownPrincipal.TabIndex = 9
        '
        'NumericUpDownInterest
        '
        Me.NumericUpDownInterest.Location = New System.Drawing.Point(151, 100)
        Me.NumericUpDownInterest.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDownInterest.Name = "NumericUpDownInterest"
        Me.NumericUpDownInterest.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDownInterest.TabIndex = 10
        '
        'NumericUpDownServiceFee
        '
        Me.NumericUpDownServiceFee.Location = New System.Drawing.Point(151, 127)
        Me.NumericUpDownServiceFee.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDownServiceFee.Name = "NumericUpDownServiceFee"
        Me.NumericUpDownServiceFee.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDownServiceFee.TabIndex = 11
        '
        'NumericUpDownAmortization
        '
        Me.NumericUpDownAmortization.Location = New System.Drawing.Point(151, 154)
        Me.NumericUpDownAmortization.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDownAmortization.Name = "NumericUpDownAmortization"
        Me.NumericUpDownAmortization.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDownAmortization.TabIndex = 12
        '
        'NumericUpDownBalance
        '
        Me.NumericUpDownBalance.Location = New System.Drawing.Point(151, 181)
        Me.NumericUpDownBalance.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDownBalance.Name = "NumericUpDownBalance"
        Me.NumericUpDownBalance.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDownBalance.TabIndex = 13
        '
        'CheckBoxIncludeDate
        '
        Me.CheckBoxIncludeDate.AutoSize = True
        Me.CheckBoxIncludeDate.Location = New System.Drawing.Point(277, 46)
        Me.CheckBoxIncludeDate.Name = "CheckBoxIncludeDate"
        Me.CheckBoxIncludeDate.Size = New System.Drawing.Size(131, 17)
        Me.CheckBoxIncludeDate.TabIndex = 14
        Me.CheckBoxIncludeDate.Text = "Include Date Payment"
        Me.CheckBoxIncludeDate.UseVisualStyleBackColor = True
        '
        'CheckBoxIncludeServiceFee
        '
        Me.CheckBoxIncludeServiceFee.AutoSize = True
        Me.CheckBoxIncludeServiceFee.Location = New System.Drawing.Point(277, 127)
        Me.CheckBoxIncludeServiceFee.Name = "CheckBoxIncludeServiceFee"
        Me.CheckBoxIncludeServiceFee.Size = New System.Drawing.Size(121, 17)
        Me.CheckBoxIncludeServiceFee.TabIndex = 18
        Me.CheckBoxIncludeServiceFee.Text = "Include Service Fee"
        Me.CheckBoxIncludeServiceFee.UseVisualStyleBackColor = True
        '
        'CheckBoxTotalLoanAmount
        '
        Me.CheckBoxTotalLoanAmount.AutoSize = True
        Me.CheckBoxTotalLoanAmount.Checked = True
        Me.CheckBoxTotalLoanAmount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxTotalLoanAmount.Location = New System.Drawing.Point(277, 181)
        Me.CheckBoxTotalLoanAmount.Name = "CheckBoxTotalLoanAmount"
        Me.CheckBoxTotalLoanAmount.Size = New System.Drawing.Size(163, 17)
        Me.CheckBoxTotalLoanAmount.TabIndex = 19
        Me.CheckBoxTotalLoanAmount.Text = "Total Loan Amount on Line 0"
        Me.CheckBoxTotalLoanAmount.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(23, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(122, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Note: Column Starts at 0"
        '
        'frmImportAmortization
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(444, 306)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportAmortization"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import Amortization"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.NumericUpDownDatePayment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownPrincipal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownInterest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownServiceFee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownAmortization, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownBalance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonImportAmortization As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownDatePayment As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownPrincipal As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownInterest As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownServiceFee As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownAmortization As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownBalance As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBoxIncludeDate As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CheckBoxIncludeServiceFee As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTotalLoanAmount As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label

End Class
