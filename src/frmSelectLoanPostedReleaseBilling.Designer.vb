<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectLoanPostedReleaseBilling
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectLoanPostedReleaseBilling))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ButtonSelectLoan = New System.Windows.Forms.Button()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.DataGridViewLoan = New System.Windows.Forms.DataGridView()
        Me.doc_num1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl4_name1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl4_code1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.loan_amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.date_granted = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.maturity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.closed1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.client_name1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.client_code1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.principal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.interest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.service_fee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amortization = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.released = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.posted = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cancelled = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.doc_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idloan1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idproject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iddoc_num = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idclient1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingNavigatorLoan = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.DataGridViewLoan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigatorLoan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigatorLoan.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewLoan, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigatorLoan, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(7, 7)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(5)
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(670, 248)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSelectLoan, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(9, 190)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(652, 49)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(554, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonSelectLoan
        '
        Me.ButtonSelectLoan.Location = New System.Drawing.Point(473, 3)
        Me.ButtonSelectLoan.Name = "ButtonSelectLoan"
        Me.ButtonSelectLoan.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSelectLoan.TabIndex = 2
        Me.ButtonSelectLoan.TabStop = False
        Me.ButtonSelectLoan.Text = "Select"
        Me.ButtonSelectLoan.UseVisualStyleBackColor = True
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.Transparent
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.Location = New System.Drawing.Point(9, 6)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(652, 25)
        Me.LabelTitle.TabIndex = 1
        Me.LabelTitle.Text = "Select Loan Released-Billing"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DataGridViewLoan
        '
        Me.DataGridViewLoan.AllowUserToAddRows = False
        Me.DataGridViewLoan.AllowUserToDeleteRows = False
        Me.DataGridViewLoan.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoan.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc_num1, Me.gl4_name1, Me.gl4_code1, Me.loan_amount, Me.date_granted, Me.maturity, Me.closed1, Me.client_name1, Me.client_code1, Me.principal, Me.interest, Me.service_fee, Me.amortization, Me.released, Me.posted, Me.cancelled, Me.doc_date, Me.idloan1, Me.idproject, Me.iddoc_num, Me.idgl41, Me.idclient1})
        Me.DataGridViewLoan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoan.Location = New System.Drawing.Point(9, 61)
        Me.DataGridViewLoan.Name = "DataGridViewLoan"
        Me.DataGridViewLoan.Size = New System.Drawing.Size(652, 122)
        Me.DataGridViewLoan.TabIndex = 1
        '
        'doc_num1
        '
        Me.doc_num1.DataPropertyName = "doc_num"
        Me.doc_num1.HeaderText = "Reference"
        Me.doc_num1.Name = "doc_num1"
        Me.doc_num1.Width = 80
        '
        'gl4_name1
        '
        Me.gl4_name1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.gl4_name1.DataPropertyName = "gl4_name"
        Me.gl4_name1.HeaderText = "Loan Type"
        Me.gl4_name1.Name = "gl4_name1"
        '
        'gl4_code1
        '
        Me.gl4_code1.DataPropertyName = "gl4_code"
        Me.gl4_code1.HeaderText = "Code"
        Me.gl4_code1.Name = "gl4_code1"
        Me.gl4_code1.Width = 70
        '
        'loan_amount
        '
        Me.loan_amount.DataPropertyName = "loan_amount"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "n2"
        Me.loan_amount.DefaultCellStyle = DataGridViewCellStyle1
        Me.loan_amount.HeaderText = "Amount"
        Me.loan_amount.Name = "loan_amount"
        '
        'date_granted
        '
        Me.date_granted.DataPropertyName = "date_granted"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "d"
        Me.date_granted.DefaultCellStyle = DataGridViewCellStyle2
        Me.date_granted.HeaderText = "Date Granted"
        Me.date_granted.Name = "date_granted"
        '
        'maturity
        '
        Me.maturity.DataPropertyName = "maturity"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "d"
        Me.maturity.DefaultCellStyle = DataGridViewCellStyle3
        Me.maturity.HeaderText = "Maturity"
        Me.maturity.Name = "maturity"
        '
        'closed1
        '
        Me.closed1.DataPropertyName = "closed"
        Me.closed1.HeaderText = "Closed"
        Me.closed1.Name = "closed1"
        Me.closed1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.closed1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.closed1.Width = 80
        '
        'client_name1
        '
        Me.client_name1.DataPropertyName = "account_name"
        Me.client_name1.HeaderText = "Name"
        Me.client_name1.Name = "client_name1"
        Me.client_name1.Visible = False
        Me.client_name1.Width = 70
        '
        'client_code1
        '
        Me.client_code1.DataPropertyName = "client_code"
        Me.client_code1.HeaderText = "Code"
        Me.client_code1.Name = "client_code1"
        Me.client_code1.Visible = False
        Me.client_code1.Width = 60
        '
        'principal
        '
        Me.principal.DataPropertyName = "principal"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "n2"
        Me.principal.DefaultCellStyle = DataGridViewCellStyle4
        Me.principal.HeaderText = "Principal"
        Me.principal.Name = "principal"
        Me.principal.Visible = False
        Me.principal.Width = 70
        '
        'interest
        '
        Me.interest.DataPropertyName = "interest"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "n2"
        Me.interest.DefaultCellStyle = DataGridViewCellStyle5
        Me.interest.HeaderText = "Interest"
        Me.interest.Name = "interest"
        Me.interest.Visible = False
        Me.interest.Width = 70
        '
        'service_fee
        '
        Me.service_fee.DataPropertyName = "service_fee"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "n2"
        Me.service_fee.DefaultCellStyle = DataGridViewCellStyle6
        Me.service_fee.HeaderText = "Service Fee"
        Me.service_fee.Name = "service_fee"
        Me.service_fee.Visible = False
        Me.service_fee.Width = 70
        '
        'amortization
        '
        Me.amortization.DataPropertyName = "amortization"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "n2"
        Me.amortization.DefaultCellStyle = DataGridViewCellStyle7
        Me.amortization.HeaderText = "Amortization"
        Me.amortization.Name = "amortization"
        Me.amortization.Visible = False
        Me.amortization.Width = 70
        '
        'released
        '
        Me.released.DataPropertyName = "released"
        Me.released.HeaderText = "Released"
        Me.released.Name = "released"
        Me.released.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.released.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.released.Visible = False
        '
        'posted
        '
        Me.posted.DataPropertyName = "posted"
        Me.posted.HeaderText = "Posted"
        Me.posted.Name = "posted"
        Me.posted.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.posted.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.posted.Visible = False
        '
        'cancelled
        '
        Me.cancelled.DataPropertyName = "cancelled"
        Me.cancelled.HeaderText = "Cancelled"
        Me.cancelled.Name = "cancelled"
        Me.cancelled.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cancelled.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.cancelled.Visible = False
        '
        'doc_date
        '
        Me.doc_date.DataPropertyName = "doc_date"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "d"
        Me.doc_date.DefaultCellStyle = DataGridViewCellStyle8
        Me.doc_date.HeaderText = "Date"
        Me.doc_date.Name = "doc_date"
        Me.doc_date.Visible = False
        '
        'idloan1
        '
        Me.idloan1.DataPropertyName = "idloan"
        Me.idloan1.HeaderText = "idloan"
        Me.idloan1.Name = "idloan1"
        Me.idloan1.Visible = False
        '
        'idproject
        '
        Me.idproject.DataPropertyName = "idproject"
        Me.idproject.HeaderText = "idproject"
        Me.idproject.Name = "idproject"
        Me.idproject.Visible = False
        '
        'iddoc_num
        '
        Me.iddoc_num.DataPropertyName = "iddoc_num"
        Me.iddoc_num.HeaderText = "iddoc_num"
        Me.iddoc_num.Name = "iddoc_num"
        Me.iddoc_num.Visible = False
        '
        'idgl41
        '
        Me.idgl41.DataPropertyName = "idgl4"
        Me.idgl41.HeaderText = "idgl4"
        Me.idgl41.Name = "idgl41"
        Me.idgl41.Visible = False
        '
        'idclient1
        '
        Me.idclient1.DataPropertyName = "idclient"
        Me.idclient1.HeaderText = "idclient"
        Me.idclient1.Name = "idclient1"
        Me.idclient1.Visible = False
        '
        'BindingNavigatorLoan
        '
        Me.BindingNavigatorLoan.AddNewItem = Nothing
        Me.BindingNavigatorLoan.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigatorLoan.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigatorLoan.DeleteItem = Nothing
        Me.BindingNavigatorLoan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigatorLoan.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigatorLoan.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2})
        Me.BindingNavigatorLoan.Location = New System.Drawing.Point(12, 32)
        Me.BindingNavigatorLoan.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.BindingNavigatorLoan.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigatorLoan.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigatorLoan.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigatorLoan.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigatorLoan.Name = "BindingNavigatorLoan"
        Me.BindingNavigatorLoan.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigatorLoan.Size = New System.Drawing.Size(646, 25)
        Me.BindingNavigatorLoan.TabIndex = 3
        Me.BindingNavigatorLoan.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 22)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "Move previous"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Position"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Current position"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "Move last"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'frmSelectLoanPostedReleaseBilling
        '
        Me.AcceptButton = Me.ButtonSelectLoan
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(684, 262)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmSelectLoanPostedReleaseBilling"
        Me.Padding = New System.Windows.Forms.Padding(7)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Loan Release"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.DataGridViewLoan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigatorLoan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigatorLoan.ResumeLayout(False)
        Me.BindingNavigatorLoan.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents DataGridViewLoan As System.Windows.Forms.DataGridView
    Friend WithEvents BindingNavigatorLoan As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonSelectLoan As System.Windows.Forms.Button
    Friend WithEvents doc_num1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_name1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gl4_code1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents loan_amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents date_granted As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents maturity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents closed1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents client_name1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents client_code1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents principal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents interest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents service_fee As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents amortization As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents released As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents posted As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cancelled As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents doc_date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idloan1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idproject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iddoc_num As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idgl41 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idclient1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
