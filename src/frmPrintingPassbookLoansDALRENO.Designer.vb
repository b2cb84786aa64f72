<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintingPassbookLoansDALRENO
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TopMarginNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.PrintReportButton = New System.Windows.Forms.Button()
        Me.RefreshReportButton = New System.Windows.Forms.Button()
        Me.PaperComboBox = New System.Windows.Forms.ComboBox()
        Me.BottomMarginNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RightMarginLabel = New System.Windows.Forms.Label()
        Me.LeftMarginNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.BottomMarginLabel = New System.Windows.Forms.Label()
        Me.RightMarginNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.LeftMarginLabel = New System.Windows.Forms.Label()
        Me.TopMarginLabel = New System.Windows.Forms.Label()
        Me.PDPrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBoxHeaderOnly = New System.Windows.Forms.CheckBox()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.CheckBoxNoCapCon = New System.Windows.Forms.CheckBox()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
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
        Me.GroupBox1.Location = New System.Drawing.Point(541, 31)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(231, 276)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Values"
        '
        'TopMarginNumericUpDown
        '
        Me.TopMarginNumericUpDown.DecimalPlaces = 2
        Me.TopMarginNumericUpDown.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.TopMarginNumericUpDown.Location = New System.Drawing.Point(101, 19)
        Me.TopMarginNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.TopMarginNumericUpDown.Name = "TopMarginNumericUpDown"
        Me.TopMarginNumericUpDown.ReadOnly = True
        Me.TopMarginNumericUpDown.Size = New System.Drawing.Size(81, 20)
        Me.TopMarginNumericUpDown.TabIndex = 2
        Me.TopMarginNumericUpDown.TabStop = False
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
        Me.BottomMarginNumericUpDown.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.BottomMarginNumericUpDown.Location = New System.Drawing.Point(101, 45)
        Me.BottomMarginNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.BottomMarginNumericUpDown.Name = "BottomMarginNumericUpDown"
        Me.BottomMarginNumericUpDown.ReadOnly = True
        Me.BottomMarginNumericUpDown.Size = New System.Drawing.Size(81, 20)
        Me.BottomMarginNumericUpDown.TabIndex = 2
        Me.BottomMarginNumericUpDown.TabStop = False
        Me.BottomMarginNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.BottomMarginNumericUpDown.Value = New Decimal(New Integer() {10, 0, 0, 131072})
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
        Me.LeftMarginNumericUpDown.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.LeftMarginNumericUpDown.Location = New System.Drawing.Point(101, 71)
        Me.LeftMarginNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.LeftMarginNumericUpDown.Name = "LeftMarginNumericUpDown"
        Me.LeftMarginNumericUpDown.ReadOnly = True
        Me.LeftMarginNumericUpDown.Size = New System.Drawing.Size(81, 20)
        Me.LeftMarginNumericUpDown.TabIndex = 2
        Me.LeftMarginNumericUpDown.TabStop = False
        Me.LeftMarginNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.LeftMarginNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 65536})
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
        Me.RightMarginNumericUpDown.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.RightMarginNumericUpDown.Location = New System.Drawing.Point(101, 97)
        Me.RightMarginNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.RightMarginNumericUpDown.Name = "RightMarginNumericUpDown"
        Me.RightMarginNumericUpDown.ReadOnly = True
        Me.RightMarginNumericUpDown.Size = New System.Drawing.Size(81, 20)
        Me.RightMarginNumericUpDown.TabIndex = 2
        Me.RightMarginNumericUpDown.TabStop = False
        Me.RightMarginNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.RightMarginNumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 65536})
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
        'PDPrintDocument
        '
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxHeaderOnly, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonClose, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBoxNoCapCon, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(225, 95)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'CheckBoxHeaderOnly
        '
        Me.CheckBoxHeaderOnly.AutoSize = True
        Me.CheckBoxHeaderOnly.Location = New System.Drawing.Point(3, 46)
        Me.CheckBoxHeaderOnly.Name = "CheckBoxHeaderOnly"
        Me.CheckBoxHeaderOnly.Size = New System.Drawing.Size(83, 17)
        Me.CheckBoxHeaderOnly.TabIndex = 2
        Me.CheckBoxHeaderOnly.Text = "Header only"
        Me.CheckBoxHeaderOnly.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Location = New System.Drawing.Point(3, 69)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 3
        Me.ButtonClose.TabStop = False
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'CheckBoxNoCapCon
        '
        Me.CheckBoxNoCapCon.AutoSize = True
        Me.CheckBoxNoCapCon.Location = New System.Drawing.Point(3, 23)
        Me.CheckBoxNoCapCon.Name = "CheckBoxNoCapCon"
        Me.CheckBoxNoCapCon.Size = New System.Drawing.Size(81, 17)
        Me.CheckBoxNoCapCon.TabIndex = 4
        Me.CheckBoxNoCapCon.Text = "No CapCon"
        Me.CheckBoxNoCapCon.UseVisualStyleBackColor = True
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.Transparent
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.Black
        Me.LabelTitle.Location = New System.Drawing.Point(3, 0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(778, 25)
        Me.LabelTitle.TabIndex = 8
        Me.LabelTitle.Text = "Passbook Printing CAPCON / Loans  "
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
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(784, 25)
        Me.TableLayoutPanel2.TabIndex = 9
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox2.Location = New System.Drawing.Point(541, 314)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(231, 125)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Parameters"
        '
        'frmPrintingPassbookLoansDALRENO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmPrintingPassbookLoansDALRENO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Passbook Printing Capcon - Loans"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.TopMarginNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomMarginNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftMarginNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightMarginNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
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
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents CheckBoxHeaderOnly As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxNoCapCon As System.Windows.Forms.CheckBox
End Class
