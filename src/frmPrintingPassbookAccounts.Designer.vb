<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintingPassbookAccounts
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TopMarginNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.PrintReportButton = New System.Windows.Forms.Button
        Me.RefreshReportButton = New System.Windows.Forms.Button
        Me.PaperComboBox = New System.Windows.Forms.ComboBox
        Me.BottomMarginNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.RightMarginLabel = New System.Windows.Forms.Label
        Me.LeftMarginNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.BottomMarginLabel = New System.Windows.Forms.Label
        Me.RightMarginNumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.LeftMarginLabel = New System.Windows.Forms.Label
        Me.TopMarginLabel = New System.Windows.Forms.Label
        Me.PDPrintDocument = New System.Drawing.Printing.PrintDocument
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.CheckBoxHeaderOnly = New System.Windows.Forms.CheckBox
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.RadioButtonDesign1 = New System.Windows.Forms.RadioButton
        Me.RadioButtonDesign2 = New System.Windows.Forms.RadioButton
        Me.RadioButtonDesign3 = New System.Windows.Forms.RadioButton
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.TopMarginNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomMarginNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftMarginNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightMarginNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.TopMarginNumericUpDown)
        Me.GroupBox1.Controls.Add(Me.PrintReportButton)
        Me.GroupBox1.Controls.Add(Me.RefreshReportButton)
        Me.GroupBox1.Controls.Add(Me.PaperComboBox)
        Me.GroupBox1.Controls.Add(Me.BottomMarginNumericUpDown)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.RightMarginLabel)
        Me.GroupBox1.Controls.Add(Me.LeftMarginNumericUpDown)
        Me.GroupBox1.Controls.Add(Me.BottomMarginLabel)
        Me.GroupBox1.Controls.Add(Me.RightMarginNumericUpDown)
        Me.GroupBox1.Controls.Add(Me.LeftMarginLabel)
        Me.GroupBox1.Controls.Add(Me.TopMarginLabel)
        Me.GroupBox1.Location = New System.Drawing.Point(535, 31)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(237, 276)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Values"
        '
        'TopMarginNumericUpDown
        '
        Me.TopMarginNumericUpDown.DecimalPlaces = 2
        Me.TopMarginNumericUpDown.Enabled = False
        Me.TopMarginNumericUpDown.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.TopMarginNumericUpDown.Location = New System.Drawing.Point(101, 19)
        Me.TopMarginNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.TopMarginNumericUpDown.Name = "TopMarginNumericUpDown"
        Me.TopMarginNumericUpDown.Size = New System.Drawing.Size(81, 20)
        Me.TopMarginNumericUpDown.TabIndex = 2
        Me.TopMarginNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TopMarginNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'PrintReportButton
        '
        Me.PrintReportButton.Location = New System.Drawing.Point(66, 218)
        Me.PrintReportButton.Name = "PrintReportButton"
        Me.PrintReportButton.Size = New System.Drawing.Size(116, 46)
        Me.PrintReportButton.TabIndex = 1
        Me.PrintReportButton.TabStop = False
        Me.PrintReportButton.Text = "Print report"
        Me.PrintReportButton.UseVisualStyleBackColor = True
        '
        'RefreshReportButton
        '
        Me.RefreshReportButton.Location = New System.Drawing.Point(66, 166)
        Me.RefreshReportButton.Name = "RefreshReportButton"
        Me.RefreshReportButton.Size = New System.Drawing.Size(116, 46)
        Me.RefreshReportButton.TabIndex = 0
        Me.RefreshReportButton.Text = "Refresh report"
        Me.RefreshReportButton.UseVisualStyleBackColor = True
        '
        'PaperComboBox
        '
        Me.PaperComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PaperComboBox.Enabled = False
        Me.PaperComboBox.FormattingEnabled = True
        Me.PaperComboBox.Items.AddRange(New Object() {"Letter", "Legal", "A4", "8x13", "8x5", "8x8"})
        Me.PaperComboBox.Location = New System.Drawing.Point(102, 123)
        Me.PaperComboBox.Name = "PaperComboBox"
        Me.PaperComboBox.Size = New System.Drawing.Size(121, 21)
        Me.PaperComboBox.TabIndex = 4
        Me.PaperComboBox.TabStop = False
        '
        'BottomMarginNumericUpDown
        '
        Me.BottomMarginNumericUpDown.DecimalPlaces = 2
        Me.BottomMarginNumericUpDown.Enabled = False
        Me.BottomMarginNumericUpDown.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.BottomMarginNumericUpDown.Location = New System.Drawing.Point(101, 45)
        Me.BottomMarginNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.BottomMarginNumericUpDown.Name = "BottomMarginNumericUpDown"
        Me.BottomMarginNumericUpDown.Size = New System.Drawing.Size(81, 20)
        Me.BottomMarginNumericUpDown.TabIndex = 2
        Me.BottomMarginNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.BottomMarginNumericUpDown.Value = New Decimal(New Integer() {635, 0, 0, 196608})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(61, 126)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Paper"
        '
        'RightMarginLabel
        '
        Me.RightMarginLabel.AutoSize = True
        Me.RightMarginLabel.Location = New System.Drawing.Point(27, 99)
        Me.RightMarginLabel.Name = "RightMarginLabel"
        Me.RightMarginLabel.Size = New System.Drawing.Size(66, 13)
        Me.RightMarginLabel.TabIndex = 3
        Me.RightMarginLabel.Text = "Right margin"
        '
        'LeftMarginNumericUpDown
        '
        Me.LeftMarginNumericUpDown.DecimalPlaces = 2
        Me.LeftMarginNumericUpDown.Enabled = False
        Me.LeftMarginNumericUpDown.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.LeftMarginNumericUpDown.Location = New System.Drawing.Point(101, 71)
        Me.LeftMarginNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.LeftMarginNumericUpDown.Name = "LeftMarginNumericUpDown"
        Me.LeftMarginNumericUpDown.Size = New System.Drawing.Size(81, 20)
        Me.LeftMarginNumericUpDown.TabIndex = 2
        Me.LeftMarginNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LeftMarginNumericUpDown.Value = New Decimal(New Integer() {635, 0, 0, 196608})
        '
        'BottomMarginLabel
        '
        Me.BottomMarginLabel.AutoSize = True
        Me.BottomMarginLabel.Location = New System.Drawing.Point(21, 47)
        Me.BottomMarginLabel.Name = "BottomMarginLabel"
        Me.BottomMarginLabel.Size = New System.Drawing.Size(74, 13)
        Me.BottomMarginLabel.TabIndex = 3
        Me.BottomMarginLabel.Text = "Bottom margin"
        '
        'RightMarginNumericUpDown
        '
        Me.RightMarginNumericUpDown.DecimalPlaces = 2
        Me.RightMarginNumericUpDown.Enabled = False
        Me.RightMarginNumericUpDown.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.RightMarginNumericUpDown.Location = New System.Drawing.Point(101, 97)
        Me.RightMarginNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.RightMarginNumericUpDown.Name = "RightMarginNumericUpDown"
        Me.RightMarginNumericUpDown.Size = New System.Drawing.Size(81, 20)
        Me.RightMarginNumericUpDown.TabIndex = 2
        Me.RightMarginNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RightMarginNumericUpDown.Value = New Decimal(New Integer() {635, 0, 0, 196608})
        '
        'LeftMarginLabel
        '
        Me.LeftMarginLabel.AutoSize = True
        Me.LeftMarginLabel.Location = New System.Drawing.Point(34, 73)
        Me.LeftMarginLabel.Name = "LeftMarginLabel"
        Me.LeftMarginLabel.Size = New System.Drawing.Size(59, 13)
        Me.LeftMarginLabel.TabIndex = 3
        Me.LeftMarginLabel.Text = "Left margin"
        '
        'TopMarginLabel
        '
        Me.TopMarginLabel.AutoSize = True
        Me.TopMarginLabel.Location = New System.Drawing.Point(34, 21)
        Me.TopMarginLabel.Name = "TopMarginLabel"
        Me.TopMarginLabel.Size = New System.Drawing.Size(60, 13)
        Me.TopMarginLabel.TabIndex = 3
        Me.TopMarginLabel.Text = "Top margin"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxHeaderOnly, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonClose, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.RadioButtonDesign1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RadioButtonDesign2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.RadioButtonDesign3, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(231, 161)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'CheckBoxHeaderOnly
        '
        Me.CheckBoxHeaderOnly.AutoSize = True
        Me.CheckBoxHeaderOnly.Location = New System.Drawing.Point(3, 92)
        Me.CheckBoxHeaderOnly.Name = "CheckBoxHeaderOnly"
        Me.CheckBoxHeaderOnly.Size = New System.Drawing.Size(83, 17)
        Me.CheckBoxHeaderOnly.TabIndex = 2
        Me.CheckBoxHeaderOnly.TabStop = False
        Me.CheckBoxHeaderOnly.Text = "Header only"
        Me.CheckBoxHeaderOnly.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Location = New System.Drawing.Point(3, 135)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 3
        Me.ButtonClose.TabStop = False
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'RadioButtonDesign1
        '
        Me.RadioButtonDesign1.AutoSize = True
        Me.RadioButtonDesign1.Checked = True
        Me.RadioButtonDesign1.Location = New System.Drawing.Point(3, 3)
        Me.RadioButtonDesign1.Name = "RadioButtonDesign1"
        Me.RadioButtonDesign1.Size = New System.Drawing.Size(118, 17)
        Me.RadioButtonDesign1.TabIndex = 4
        Me.RadioButtonDesign1.TabStop = True
        Me.RadioButtonDesign1.Text = "Design 1 - Width 6"""
        Me.RadioButtonDesign1.UseVisualStyleBackColor = True
        '
        'RadioButtonDesign2
        '
        Me.RadioButtonDesign2.AutoSize = True
        Me.RadioButtonDesign2.Location = New System.Drawing.Point(3, 26)
        Me.RadioButtonDesign2.Name = "RadioButtonDesign2"
        Me.RadioButtonDesign2.Size = New System.Drawing.Size(118, 17)
        Me.RadioButtonDesign2.TabIndex = 5
        Me.RadioButtonDesign2.Text = "Design 2 - Width 5"""
        Me.RadioButtonDesign2.UseVisualStyleBackColor = True
        '
        'RadioButtonDesign3
        '
        Me.RadioButtonDesign3.AutoSize = True
        Me.RadioButtonDesign3.Location = New System.Drawing.Point(3, 49)
        Me.RadioButtonDesign3.Name = "RadioButtonDesign3"
        Me.RadioButtonDesign3.Size = New System.Drawing.Size(118, 17)
        Me.RadioButtonDesign3.TabIndex = 6
        Me.RadioButtonDesign3.TabStop = True
        Me.RadioButtonDesign3.Text = "Design 3 - Width 5"""
        Me.RadioButtonDesign3.UseVisualStyleBackColor = True
        '
        'LabelTitle
        '
        Me.LabelTitle.AutoSize = True
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.Black
        Me.LabelTitle.Location = New System.Drawing.Point(3, 0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(778, 21)
        Me.LabelTitle.TabIndex = 8
        Me.LabelTitle.Text = "Passbook Printing Accounts"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(784, 21)
        Me.TableLayoutPanel2.TabIndex = 9
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox2.Location = New System.Drawing.Point(535, 314)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(237, 205)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Parameters"
        '
        'frmPrintingPassbookAccounts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmPrintingPassbookAccounts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Passbook Printing Accounts"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TopMarginNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomMarginNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftMarginNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightMarginNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TopMarginNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents PrintReportButton As System.Windows.Forms.Button
    Friend WithEvents RefreshReportButton As System.Windows.Forms.Button
    Friend WithEvents PaperComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents BottomMarginNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RightMarginLabel As System.Windows.Forms.Label
    Friend WithEvents LeftMarginNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents BottomMarginLabel As System.Windows.Forms.Label
    Friend WithEvents RightMarginNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents LeftMarginLabel As System.Windows.Forms.Label
    Friend WithEvents TopMarginLabel As System.Windows.Forms.Label
    Friend WithEvents PDPrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxHeaderOnly As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents RadioButtonDesign1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonDesign2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonDesign3 As System.Windows.Forms.RadioButton
End Class
