<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoanSelectLoanAll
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ButtonSelectLoan = New System.Windows.Forms.Button()
        Me.TextBoxSearch = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.DataGridViewLoan = New System.Windows.Forms.DataGridView()
        Me.posted = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.released = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.client_code1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.client_name1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl4_name1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.doc_num1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.loan_amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.date_granted = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.diminishing = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.idloan1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idproject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iddoc_num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idclient1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.DataGridViewLoan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewLoan, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(794, 611)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSelectLoan, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxSearch, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 1, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 535)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(794, 76)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(671, 13)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 35)
        Me.btnClose.TabIndex = 3
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonSelectLoan
        '
        Me.ButtonSelectLoan.Location = New System.Drawing.Point(565, 13)
        Me.ButtonSelectLoan.Name = "ButtonSelectLoan"
        Me.ButtonSelectLoan.Size = New System.Drawing.Size(100, 35)
        Me.ButtonSelectLoan.TabIndex = 2
        Me.ButtonSelectLoan.TabStop = False
        Me.ButtonSelectLoan.Text = "Select"
        Me.ButtonSelectLoan.UseVisualStyleBackColor = True
        '
        'TextBoxSearch
        '
        Me.TextBoxSearch.Font = New System.Drawing.Font("Microsoft YaHei", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxSearch.ForeColor = System.Drawing.Color.Black
        Me.TextBoxSearch.Location = New System.Drawing.Point(379, 13)
        Me.TextBoxSearch.Name = "TextBoxSearch"
        Me.TextBoxSearch.Size = New System.Drawing.Size(180, 29)
        Me.TextBoxSearch.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(153, 13)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 12.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(220, 60)
        Me.TableLayoutPanel3.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label1.Location = New System.Drawing.Point(38, 7)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(177, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Search Code, Name, Loan Ref -- >>"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label3.Location = New System.Drawing.Point(9, 38)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(206, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Press TAB to Navigate,  ENTER to Select"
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
        Me.LabelTitle.Size = New System.Drawing.Size(794, 35)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Loan List"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridViewLoan
        '
        Me.DataGridViewLoan.AllowUserToAddRows = False
        Me.DataGridViewLoan.AllowUserToDeleteRows = False
        Me.DataGridViewLoan.AllowUserToResizeColumns = False
        Me.DataGridViewLoan.AllowUserToResizeRows = False
        Me.DataGridViewLoan.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoan.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.posted, Me.released, Me.client_code1, Me.client_name1, Me.gl4_name1, Me.doc_num1, Me.loan_amount, Me.date_granted, Me.diminishing, Me.idloan1, Me.idproject, Me.iddoc_num, Me.idgl41, Me.idclient1})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewLoan.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewLoan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoan.Location = New System.Drawing.Point(0, 35)
        Me.DataGridViewLoan.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridViewLoan.MultiSelect = False
        Me.DataGridViewLoan.Name = "DataGridViewLoan"
        Me.DataGridViewLoan.ReadOnly = True
        Me.DataGridViewLoan.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridViewLoan.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewLoan.Size = New System.Drawing.Size(794, 500)
        Me.DataGridViewLoan.StandardTab = True
        Me.DataGridViewLoan.TabIndex = 1
        '
        'posted
        '
        Me.posted.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.posted.DataPropertyName = "posted"
        Me.posted.HeaderText = "Posted"
        Me.posted.Name = "posted"
        Me.posted.ReadOnly = True
        Me.posted.Width = 46
        '
        'released
        '
        Me.released.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.released.DataPropertyName = "released"
        Me.released.HeaderText = "Released"
        Me.released.Name = "released"
        Me.released.ReadOnly = True
        Me.released.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.released.Width = 58
        '
        'client_code1
        '
        Me.client_code1.DataPropertyName = "client_code"
        Me.client_code1.HeaderText = "Code"
        Me.client_code1.Name = "client_code1"
        Me.client_code1.ReadOnly = True
        Me.client_code1.Width = 80
        '
        'client_name1
        '
        Me.client_name1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.client_name1.DataPropertyName = "account_name"
        Me.client_name1.HeaderText = "Name"
        Me.client_name1.Name = "client_name1"
        Me.client_name1.ReadOnly = True
        '
        'gl4_name1
        '
        Me.gl4_name1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.gl4_name1.DataPropertyName = "gl4_name"
        Me.gl4_name1.HeaderText = "Loan Type"
        Me.gl4_name1.Name = "gl4_name1"
        Me.gl4_name1.ReadOnly = True
        Me.gl4_name1.Width = 83
        '
        'doc_num1
        '
        Me.doc_num1.DataPropertyName = "doc_num"
        Me.doc_num1.HeaderText = "Reference"
        Me.doc_num1.Name = "doc_num1"
        Me.doc_num1.ReadOnly = True
        Me.doc_num1.Width = 80
        '
        'loan_amount
        '
        Me.loan_amount.DataPropertyName = "loan_amount"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "n2"
        Me.loan_amount.DefaultCellStyle = DataGridViewCellStyle2
        Me.loan_amount.HeaderText = "Amount"
        Me.loan_amount.Name = "loan_amount"
        Me.loan_amount.ReadOnly = True
        '
        'date_granted
        '
        Me.date_granted.DataPropertyName = "date_granted"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "d"
        Me.date_granted.DefaultCellStyle = DataGridViewCellStyle3
        Me.date_granted.HeaderText = "Date Granted"
        Me.date_granted.Name = "date_granted"
        Me.date_granted.ReadOnly = True
        '
        'diminishing
        '
        Me.diminishing.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.diminishing.DataPropertyName = "diminishing"
        Me.diminishing.HeaderText = "Dim"
        Me.diminishing.Name = "diminishing"
        Me.diminishing.ReadOnly = True
        Me.diminishing.Width = 31
        '
        'idloan1
        '
        Me.idloan1.DataPropertyName = "idloan"
        Me.idloan1.HeaderText = "idloan"
        Me.idloan1.Name = "idloan1"
        Me.idloan1.ReadOnly = True
        Me.idloan1.Visible = False
        '
        'idproject
        '
        Me.idproject.DataPropertyName = "idproject"
        Me.idproject.HeaderText = "idproject"
        Me.idproject.Name = "idproject"
        Me.idproject.ReadOnly = True
        Me.idproject.Visible = False
        '
        'iddoc_num
        '
        Me.iddoc_num.DataPropertyName = "iddoc_num"
        Me.iddoc_num.HeaderText = "iddoc_num"
        Me.iddoc_num.Name = "iddoc_num"
        Me.iddoc_num.ReadOnly = True
        Me.iddoc_num.Visible = False
        '
        'idgl41
        '
        Me.idgl41.DataPropertyName = "idgl4"
        Me.idgl41.HeaderText = "idgl4"
        Me.idgl41.Name = "idgl41"
        Me.idgl41.ReadOnly = True
        Me.idgl41.Visible = False
        '
        'idclient1
        '
        Me.idclient1.DataPropertyName = "idclient"
        Me.idclient1.HeaderText = "idclient"
        Me.idclient1.Name = "idclient1"
        Me.idclient1.ReadOnly = True
        Me.idclient1.Visible = False
        '
        'frmLoanSelectLoanAll
        '
        Me.AcceptButton = Me.ButtonSelectLoan
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(794, 611)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmLoanSelectLoanAll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Loan List"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.DataGridViewLoan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents DataGridViewLoan As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonSelectLoan As System.Windows.Forms.Button
    Friend WithEvents TextBoxSearch As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents posted As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents released As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents client_code1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents client_name1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_name1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents doc_num1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents loan_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents date_granted As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents diminishing As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents idloan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idproject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iddoc_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idclient1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
