Partial Class frmPatRefComputationNoReference
    Inherits System.Windows.Forms.Form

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
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPatRefComputationNoReference))
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvData = New System.Windows.Forms.DataGridView()
        Me.reference1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.client_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gl4_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.excluded = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.closed1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dlq = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.patref = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.average = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mon1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mon2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mon3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mon4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mon5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mon6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mon7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mon8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mon9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mon10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mon11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mon12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idclient = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idaccount_register = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iddividend = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dividend = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnProcess = New System.Windows.Forms.Button()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.dtMonthEndDate = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblProgress1 = New System.Windows.Forms.Label()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnPostInterest = New System.Windows.Forms.Button()
        Me.GroupBoxComputationParameters = New System.Windows.Forms.GroupBox()
        Me.NumericUpDownNumberMonths = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxExcludeDelinquent = New System.Windows.Forms.CheckBox()
        Me.CheckBoxExcludeclosed = New System.Windows.Forms.CheckBox()
        Me.TextBoxDividendFactor = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.RadioButtonCode = New System.Windows.Forms.RadioButton()
        Me.RadioButtonName = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBoxAllocatedIncome = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBoxPostingParameters = New System.Windows.Forms.GroupBox()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.ButtonSearch = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.CheckBoxPosted = New System.Windows.Forms.CheckBox()
        Me.TextBoxDocNum = New System.Windows.Forms.TextBox()
        Me.btnSelectDocument = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtPostingDate = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxTotalDividend = New System.Windows.Forms.TextBox()
        Me.TextBoxTotalItems = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxTotalAverage = New System.Windows.Forms.TextBox()
        Me.TextBoxClosedItems = New System.Windows.Forms.TextBox()
        Me.TextBoxDlqItems = New System.Windows.Forms.TextBox()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxComputationParameters.SuspendLayout()
        CType(Me.NumericUpDownNumberMonths, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupBoxPostingParameters.SuspendLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvData
        '
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgvData.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvData.BackgroundColor = System.Drawing.Color.White
        Me.dgvData.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvData.ColumnHeadersHeight = 30
        Me.dgvData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.reference1, Me.client_code, Me.account_name, Me.gl4_name, Me.excluded, Me.closed1, Me.dlq, Me.patref, Me.average, Me.mon1, Me.mon2, Me.mon3, Me.mon4, Me.mon5, Me.mon6, Me.mon7, Me.mon8, Me.mon9, Me.mon10, Me.mon11, Me.mon12, Me.idclient, Me.idaccount_register, Me.iddividend, Me.idgl4, Me.dividend})
        Me.dgvData.Location = New System.Drawing.Point(5, 35)
        Me.dgvData.Name = "dgvData"
        Me.dgvData.ReadOnly = True
        Me.dgvData.Size = New System.Drawing.Size(958, 153)
        Me.dgvData.TabIndex = 307
        '
        'reference1
        '
        Me.reference1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.reference1.DataPropertyName = "doc_num"
        Me.reference1.HeaderText = "Reference"
        Me.reference1.Name = "reference1"
        Me.reference1.ReadOnly = True
        Me.reference1.Visible = False
        Me.reference1.Width = 82
        '
        'client_code
        '
        Me.client_code.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.client_code.DataPropertyName = "client_code"
        Me.client_code.HeaderText = "Code"
        Me.client_code.Name = "client_code"
        Me.client_code.ReadOnly = True
        Me.client_code.Width = 57
        '
        'account_name
        '
        Me.account_name.DataPropertyName = "account_name"
        Me.account_name.HeaderText = "Name"
        Me.account_name.Name = "account_name"
        Me.account_name.ReadOnly = True
        Me.account_name.Width = 150
        '
        'gl4_name
        '
        Me.gl4_name.DataPropertyName = "short_name"
        Me.gl4_name.HeaderText = "Account"
        Me.gl4_name.Name = "gl4_name"
        Me.gl4_name.ReadOnly = True
        Me.gl4_name.Visible = False
        '
        'excluded
        '
        Me.excluded.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.excluded.DataPropertyName = "excluded"
        Me.excluded.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.excluded.HeaderText = "Excluded"
        Me.excluded.Name = "excluded"
        Me.excluded.ReadOnly = True
        Me.excluded.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.excluded.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.excluded.Width = 76
        '
        'closed1
        '
        Me.closed1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.closed1.DataPropertyName = "closed"
        Me.closed1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.closed1.HeaderText = "Closed"
        Me.closed1.Name = "closed1"
        Me.closed1.ReadOnly = True
        Me.closed1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.closed1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.closed1.Width = 64
        '
        'dlq
        '
        Me.dlq.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.dlq.DataPropertyName = "dlq"
        Me.dlq.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.dlq.HeaderText = "DLQ"
        Me.dlq.Name = "dlq"
        Me.dlq.ReadOnly = True
        Me.dlq.Width = 35
        '
        'patref
        '
        Me.patref.DataPropertyName = "patref"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "n2"
        Me.patref.DefaultCellStyle = DataGridViewCellStyle3
        Me.patref.HeaderText = "PatRef"
        Me.patref.Name = "patref"
        Me.patref.ReadOnly = True
        '
        'average
        '
        Me.average.DataPropertyName = "average"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "n2"
        Me.average.DefaultCellStyle = DataGridViewCellStyle4
        Me.average.HeaderText = "Total"
        Me.average.Name = "average"
        Me.average.ReadOnly = True
        '
        'mon1
        '
        Me.mon1.DataPropertyName = "mon1"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "n2"
        Me.mon1.DefaultCellStyle = DataGridViewCellStyle5
        Me.mon1.HeaderText = "Mon1"
        Me.mon1.Name = "mon1"
        Me.mon1.ReadOnly = True
        '
        'mon2
        '
        Me.mon2.DataPropertyName = "mon2"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "n2"
        Me.mon2.DefaultCellStyle = DataGridViewCellStyle6
        Me.mon2.HeaderText = "Mon2"
        Me.mon2.Name = "mon2"
        Me.mon2.ReadOnly = True
        '
        'mon3
        '
        Me.mon3.DataPropertyName = "mon3"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "n2"
        Me.mon3.DefaultCellStyle = DataGridViewCellStyle7
        Me.mon3.HeaderText = "Mon3"
        Me.mon3.Name = "mon3"
        Me.mon3.ReadOnly = True
        '
        'mon4
        '
        Me.mon4.DataPropertyName = "mon4"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "n2"
        Me.mon4.DefaultCellStyle = DataGridViewCellStyle8
        Me.mon4.HeaderText = "Mon4"
        Me.mon4.Name = "mon4"
        Me.mon4.ReadOnly = True
        '
        'mon5
        '
        Me.mon5.DataPropertyName = "mon5"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "n2"
        Me.mon5.DefaultCellStyle = DataGridViewCellStyle9
        Me.mon5.HeaderText = "Mon5"
        Me.mon5.Name = "mon5"
        Me.mon5.ReadOnly = True
        '
        'mon6
        '
        Me.mon6.DataPropertyName = "mon6"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "n2"
        Me.mon6.DefaultCellStyle = DataGridViewCellStyle10
        Me.mon6.HeaderText = "Mon6"
        Me.mon6.Name = "mon6"
        Me.mon6.ReadOnly = True
        '
        'mon7
        '
        Me.mon7.DataPropertyName = "mon7"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "n2"
        Me.mon7.DefaultCellStyle = DataGridViewCellStyle11
        Me.mon7.HeaderText = "Mon7"
        Me.mon7.Name = "mon7"
        Me.mon7.ReadOnly = True
        '
        'mon8
        '
        Me.mon8.DataPropertyName = "mon8"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "n2"
        Me.mon8.DefaultCellStyle = DataGridViewCellStyle12
        Me.mon8.HeaderText = "Mon8"
        Me.mon8.Name = "mon8"
        Me.mon8.ReadOnly = True
        '
        'mon9
        '
        Me.mon9.DataPropertyName = "mon9"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "n2"
        Me.mon9.DefaultCellStyle = DataGridViewCellStyle13
        Me.mon9.HeaderText = "Mon9"
        Me.mon9.Name = "mon9"
        Me.mon9.ReadOnly = True
        '
        'mon10
        '
        Me.mon10.DataPropertyName = "mon10"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "n2"
        Me.mon10.DefaultCellStyle = DataGridViewCellStyle14
        Me.mon10.HeaderText = "Mon10"
        Me.mon10.Name = "mon10"
        Me.mon10.ReadOnly = True
        '
        'mon11
        '
        Me.mon11.DataPropertyName = "mon11"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "n2"
        Me.mon11.DefaultCellStyle = DataGridViewCellStyle15
        Me.mon11.HeaderText = "Mon11"
        Me.mon11.Name = "mon11"
        Me.mon11.ReadOnly = True
        '
        'mon12
        '
        Me.mon12.DataPropertyName = "mon12"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "n2"
        Me.mon12.DefaultCellStyle = DataGridViewCellStyle16
        Me.mon12.HeaderText = "Mon12"
        Me.mon12.Name = "mon12"
        Me.mon12.ReadOnly = True
        '
        'idclient
        '
        Me.idclient.DataPropertyName = "idclient"
        Me.idclient.HeaderText = "idclient"
        Me.idclient.Name = "idclient"
        Me.idclient.ReadOnly = True
        Me.idclient.Visible = False
        '
        'idaccount_register
        '
        Me.idaccount_register.DataPropertyName = "idaccount_register"
        Me.idaccount_register.HeaderText = "idaccount_register"
        Me.idaccount_register.Name = "idaccount_register"
        Me.idaccount_register.ReadOnly = True
        Me.idaccount_register.Visible = False
        '
        'iddividend
        '
        Me.iddividend.DataPropertyName = "iddividend"
        Me.iddividend.HeaderText = "iddividend"
        Me.iddividend.Name = "iddividend"
        Me.iddividend.ReadOnly = True
        Me.iddividend.Visible = False
        '
        'idgl4
        '
        Me.idgl4.DataPropertyName = "idgl4"
        Me.idgl4.HeaderText = "idgl4"
        Me.idgl4.Name = "idgl4"
        Me.idgl4.ReadOnly = True
        Me.idgl4.Visible = False
        '
        'dividend
        '
        Me.dividend.DataPropertyName = "dividend"
        Me.dividend.HeaderText = "dividend"
        Me.dividend.Name = "dividend"
        Me.dividend.ReadOnly = True
        Me.dividend.Visible = False
        '
        'btnProcess
        '
        Me.btnProcess.BackColor = System.Drawing.SystemColors.Control
        Me.btnProcess.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnProcess.FlatAppearance.BorderSize = 2
        Me.btnProcess.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.btnProcess.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnProcess.Location = New System.Drawing.Point(488, 28)
        Me.btnProcess.Name = "btnProcess"
        Me.btnProcess.Size = New System.Drawing.Size(93, 27)
        Me.btnProcess.TabIndex = 0
        Me.btnProcess.Text = "P&rocess"
        Me.btnProcess.UseVisualStyleBackColor = False
        '
        'btnDone
        '
        Me.btnDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDone.BackColor = System.Drawing.SystemColors.Control
        Me.btnDone.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnDone.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnDone.FlatAppearance.BorderSize = 2
        Me.btnDone.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.btnDone.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDone.Location = New System.Drawing.Point(799, 78)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(88, 27)
        Me.btnDone.TabIndex = 3
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DimGray
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1089, 25)
        Me.Label1.TabIndex = 310
        Me.Label1.Text = "Patronage Refund Computation-No Reference"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(7, 226)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 13)
        Me.Label4.TabIndex = 315
        Me.Label4.Text = "Total Members Included:"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ProgressBar1.Location = New System.Drawing.Point(638, 246)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(262, 10)
        Me.ProgressBar1.TabIndex = 318
        '
        'dtMonthEndDate
        '
        Me.dtMonthEndDate.CustomFormat = "MMMM yyyy"
        Me.dtMonthEndDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.dtMonthEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtMonthEndDate.Location = New System.Drawing.Point(163, 28)
        Me.dtMonthEndDate.Name = "dtMonthEndDate"
        Me.dtMonthEndDate.Size = New System.Drawing.Size(136, 20)
        Me.dtMonthEndDate.TabIndex = 319
        Me.dtMonthEndDate.Value = New Date(2012, 7, 1, 19, 23, 0, 0)
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(20, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(129, 13)
        Me.Label5.TabIndex = 320
        Me.Label5.Text = "First Month to Compute"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblProgress1
        '
        Me.lblProgress1.AutoSize = True
        Me.lblProgress1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgress1.Location = New System.Drawing.Point(635, 223)
        Me.lblProgress1.Name = "lblProgress1"
        Me.lblProgress1.Size = New System.Drawing.Size(48, 13)
        Me.lblProgress1.TabIndex = 332
        Me.lblProgress1.Text = "Progress"
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgress.Location = New System.Drawing.Point(906, 246)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(33, 13)
        Me.lblProgress.TabIndex = 333
        Me.lblProgress.Text = "100%"
        '
        'btnPrint
        '
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrint.Location = New System.Drawing.Point(488, 47)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(93, 27)
        Me.btnPrint.TabIndex = 1
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(17, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 13)
        Me.Label2.TabIndex = 358
        Me.Label2.Text = "Patref Factor"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(34, 53)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 13)
        Me.Label6.TabIndex = 362
        Me.Label6.Text = "Number of Months"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPostInterest
        '
        Me.btnPostInterest.BackColor = System.Drawing.SystemColors.Control
        Me.btnPostInterest.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnPostInterest.FlatAppearance.BorderSize = 2
        Me.btnPostInterest.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.btnPostInterest.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPostInterest.Location = New System.Drawing.Point(114, 78)
        Me.btnPostInterest.Name = "btnPostInterest"
        Me.btnPostInterest.Size = New System.Drawing.Size(136, 27)
        Me.btnPostInterest.TabIndex = 367
        Me.btnPostInterest.Text = "Post PatRef"
        Me.btnPostInterest.UseVisualStyleBackColor = False
        '
        'GroupBoxComputationParameters
        '
        Me.GroupBoxComputationParameters.Controls.Add(Me.NumericUpDownNumberMonths)
        Me.GroupBoxComputationParameters.Controls.Add(Me.CheckBoxExcludeDelinquent)
        Me.GroupBoxComputationParameters.Controls.Add(Me.CheckBoxExcludeclosed)
        Me.GroupBoxComputationParameters.Controls.Add(Me.TextBoxDividendFactor)
        Me.GroupBoxComputationParameters.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupBoxComputationParameters.Controls.Add(Me.TextBoxAllocatedIncome)
        Me.GroupBoxComputationParameters.Controls.Add(Me.Label14)
        Me.GroupBoxComputationParameters.Controls.Add(Me.Label2)
        Me.GroupBoxComputationParameters.Controls.Add(Me.Label6)
        Me.GroupBoxComputationParameters.Controls.Add(Me.btnProcess)
        Me.GroupBoxComputationParameters.Controls.Add(Me.Label5)
        Me.GroupBoxComputationParameters.Controls.Add(Me.dtMonthEndDate)
        Me.GroupBoxComputationParameters.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxComputationParameters.Location = New System.Drawing.Point(15, 273)
        Me.GroupBoxComputationParameters.Name = "GroupBoxComputationParameters"
        Me.GroupBoxComputationParameters.Size = New System.Drawing.Size(948, 139)
        Me.GroupBoxComputationParameters.TabIndex = 368
        Me.GroupBoxComputationParameters.TabStop = False
        Me.GroupBoxComputationParameters.Text = "Computation Parameters"
        '
        'NumericUpDownNumberMonths
        '
        Me.NumericUpDownNumberMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.NumericUpDownNumberMonths.Location = New System.Drawing.Point(163, 53)
        Me.NumericUpDownNumberMonths.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NumericUpDownNumberMonths.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownNumberMonths.Name = "NumericUpDownNumberMonths"
        Me.NumericUpDownNumberMonths.Size = New System.Drawing.Size(46, 20)
        Me.NumericUpDownNumberMonths.TabIndex = 379
        Me.NumericUpDownNumberMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownNumberMonths.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'CheckBoxExcludeDelinquent
        '
        Me.CheckBoxExcludeDelinquent.AutoSize = True
        Me.CheckBoxExcludeDelinquent.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBoxExcludeDelinquent.Location = New System.Drawing.Point(587, 89)
        Me.CheckBoxExcludeDelinquent.Name = "CheckBoxExcludeDelinquent"
        Me.CheckBoxExcludeDelinquent.Size = New System.Drawing.Size(116, 17)
        Me.CheckBoxExcludeDelinquent.TabIndex = 377
        Me.CheckBoxExcludeDelinquent.Text = "Exclude Delinquent"
        Me.CheckBoxExcludeDelinquent.UseVisualStyleBackColor = True
        Me.CheckBoxExcludeDelinquent.Visible = False
        '
        'CheckBoxExcludeclosed
        '
        Me.CheckBoxExcludeclosed.AutoSize = True
        Me.CheckBoxExcludeclosed.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBoxExcludeclosed.Location = New System.Drawing.Point(587, 62)
        Me.CheckBoxExcludeclosed.Name = "CheckBoxExcludeclosed"
        Me.CheckBoxExcludeclosed.Size = New System.Drawing.Size(97, 17)
        Me.CheckBoxExcludeclosed.TabIndex = 376
        Me.CheckBoxExcludeclosed.Text = "Exclude Closed"
        Me.CheckBoxExcludeclosed.UseVisualStyleBackColor = True
        '
        'TextBoxDividendFactor
        '
        Me.TextBoxDividendFactor.BackColor = System.Drawing.Color.White
        Me.TextBoxDividendFactor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxDividendFactor.Location = New System.Drawing.Point(163, 101)
        Me.TextBoxDividendFactor.Name = "TextBoxDividendFactor"
        Me.TextBoxDividendFactor.ReadOnly = True
        Me.TextBoxDividendFactor.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxDividendFactor.TabIndex = 375
        Me.TextBoxDividendFactor.Text = "0"
        Me.TextBoxDividendFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.RadioButtonCode, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.RadioButtonName, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(488, 59)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(93, 68)
        Me.TableLayoutPanel2.TabIndex = 378
        '
        'RadioButtonCode
        '
        Me.RadioButtonCode.AutoSize = True
        Me.RadioButtonCode.Checked = True
        Me.RadioButtonCode.Location = New System.Drawing.Point(3, 23)
        Me.RadioButtonCode.Name = "RadioButtonCode"
        Me.RadioButtonCode.Size = New System.Drawing.Size(65, 17)
        Me.RadioButtonCode.TabIndex = 0
        Me.RadioButtonCode.TabStop = True
        Me.RadioButtonCode.Text = "By Code"
        Me.RadioButtonCode.UseVisualStyleBackColor = True
        '
        'RadioButtonName
        '
        Me.RadioButtonName.AutoSize = True
        Me.RadioButtonName.Location = New System.Drawing.Point(3, 46)
        Me.RadioButtonName.Name = "RadioButtonName"
        Me.RadioButtonName.Size = New System.Drawing.Size(67, 17)
        Me.RadioButtonName.TabIndex = 1
        Me.RadioButtonName.Text = "by Name"
        Me.RadioButtonName.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Sort by:"
        '
        'TextBoxAllocatedIncome
        '
        Me.TextBoxAllocatedIncome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxAllocatedIncome.Location = New System.Drawing.Point(163, 77)
        Me.TextBoxAllocatedIncome.Name = "TextBoxAllocatedIncome"
        Me.TextBoxAllocatedIncome.Size = New System.Drawing.Size(136, 20)
        Me.TextBoxAllocatedIncome.TabIndex = 374
        Me.TextBoxAllocatedIncome.Text = "0.00"
        Me.TextBoxAllocatedIncome.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(43, 77)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(106, 13)
        Me.Label14.TabIndex = 370
        Me.Label14.Text = "Allocated Income"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.UseCompatibleTextRendering = True
        '
        'GroupBoxPostingParameters
        '
        Me.GroupBoxPostingParameters.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxPostingParameters.Controls.Add(Me.ButtonDelete)
        Me.GroupBoxPostingParameters.Controls.Add(Me.ButtonSearch)
        Me.GroupBoxPostingParameters.Controls.Add(Me.ButtonSave)
        Me.GroupBoxPostingParameters.Controls.Add(Me.CheckBoxPosted)
        Me.GroupBoxPostingParameters.Controls.Add(Me.TextBoxDocNum)
        Me.GroupBoxPostingParameters.Controls.Add(Me.btnSelectDocument)
        Me.GroupBoxPostingParameters.Controls.Add(Me.btnPostInterest)
        Me.GroupBoxPostingParameters.Controls.Add(Me.Label9)
        Me.GroupBoxPostingParameters.Controls.Add(Me.Label8)
        Me.GroupBoxPostingParameters.Controls.Add(Me.btnPrint)
        Me.GroupBoxPostingParameters.Controls.Add(Me.dtPostingDate)
        Me.GroupBoxPostingParameters.Controls.Add(Me.btnDone)
        Me.GroupBoxPostingParameters.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxPostingParameters.Location = New System.Drawing.Point(15, 416)
        Me.GroupBoxPostingParameters.Name = "GroupBoxPostingParameters"
        Me.GroupBoxPostingParameters.Size = New System.Drawing.Size(948, 114)
        Me.GroupBoxPostingParameters.TabIndex = 369
        Me.GroupBoxPostingParameters.TabStop = False
        Me.GroupBoxPostingParameters.Text = "Posting Parameters"
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Location = New System.Drawing.Point(488, 78)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(93, 27)
        Me.ButtonDelete.TabIndex = 385
        Me.ButtonDelete.Text = "Delete"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Location = New System.Drawing.Point(685, 78)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(88, 27)
        Me.ButtonSearch.TabIndex = 383
        Me.ButtonSearch.Text = "Search"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(586, 78)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(93, 27)
        Me.ButtonSave.TabIndex = 384
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'CheckBoxPosted
        '
        Me.CheckBoxPosted.AutoSize = True
        Me.CheckBoxPosted.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxPosted.Enabled = False
        Me.CheckBoxPosted.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CheckBoxPosted.Location = New System.Drawing.Point(346, 78)
        Me.CheckBoxPosted.Name = "CheckBoxPosted"
        Me.CheckBoxPosted.Size = New System.Drawing.Size(57, 17)
        Me.CheckBoxPosted.TabIndex = 372
        Me.CheckBoxPosted.Text = "Posted"
        Me.CheckBoxPosted.UseVisualStyleBackColor = False
        '
        'TextBoxDocNum
        '
        Me.TextBoxDocNum.BackColor = System.Drawing.Color.White
        Me.TextBoxDocNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxDocNum.Location = New System.Drawing.Point(346, 47)
        Me.TextBoxDocNum.Name = "TextBoxDocNum"
        Me.TextBoxDocNum.ReadOnly = True
        Me.TextBoxDocNum.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxDocNum.TabIndex = 371
        Me.TextBoxDocNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSelectDocument
        '
        Me.btnSelectDocument.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelectDocument.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnSelectDocument.FlatAppearance.BorderSize = 2
        Me.btnSelectDocument.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SteelBlue
        Me.btnSelectDocument.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnSelectDocument.Location = New System.Drawing.Point(113, 47)
        Me.btnSelectDocument.Name = "btnSelectDocument"
        Me.btnSelectDocument.Size = New System.Drawing.Size(136, 27)
        Me.btnSelectDocument.TabIndex = 368
        Me.btnSelectDocument.Text = "New Document"
        Me.btnSelectDocument.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(255, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 13)
        Me.Label9.TabIndex = 351
        Me.Label9.Text = "DV Number"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(59, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 13)
        Me.Label8.TabIndex = 350
        Me.Label8.Text = "Posting Date"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtPostingDate
        '
        Me.dtPostingDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.dtPostingDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtPostingDate.Location = New System.Drawing.Point(190, 19)
        Me.dtPostingDate.Name = "dtPostingDate"
        Me.dtPostingDate.Size = New System.Drawing.Size(139, 20)
        Me.dtPostingDate.TabIndex = 320
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(218, 222)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 13)
        Me.Label15.TabIndex = 371
        Me.Label15.Text = "Closed Items:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(234, 246)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(54, 13)
        Me.Label16.TabIndex = 372
        Me.Label16.Text = "Dlq Items:"
        Me.Label16.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(427, 225)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 379
        Me.Label3.Text = "Total Pat Ref"
        '
        'TextBoxTotalDividend
        '
        Me.TextBoxTotalDividend.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalDividend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxTotalDividend.Location = New System.Drawing.Point(503, 222)
        Me.TextBoxTotalDividend.Name = "TextBoxTotalDividend"
        Me.TextBoxTotalDividend.ReadOnly = True
        Me.TextBoxTotalDividend.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxTotalDividend.TabIndex = 380
        Me.TextBoxTotalDividend.Text = "0.00"
        Me.TextBoxTotalDividend.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxTotalItems
        '
        Me.TextBoxTotalItems.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxTotalItems.Location = New System.Drawing.Point(129, 222)
        Me.TextBoxTotalItems.Name = "TextBoxTotalItems"
        Me.TextBoxTotalItems.ReadOnly = True
        Me.TextBoxTotalItems.Size = New System.Drawing.Size(65, 20)
        Me.TextBoxTotalItems.TabIndex = 379
        Me.TextBoxTotalItems.Text = "0"
        Me.TextBoxTotalItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(427, 246)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 381
        Me.Label7.Text = "Total Interest"
        '
        'TextBoxTotalAverage
        '
        Me.TextBoxTotalAverage.BackColor = System.Drawing.Color.White
        Me.TextBoxTotalAverage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxTotalAverage.Location = New System.Drawing.Point(504, 246)
        Me.TextBoxTotalAverage.Name = "TextBoxTotalAverage"
        Me.TextBoxTotalAverage.ReadOnly = True
        Me.TextBoxTotalAverage.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxTotalAverage.TabIndex = 382
        Me.TextBoxTotalAverage.Text = "0.00"
        Me.TextBoxTotalAverage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxClosedItems
        '
        Me.TextBoxClosedItems.BackColor = System.Drawing.Color.White
        Me.TextBoxClosedItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxClosedItems.Location = New System.Drawing.Point(294, 222)
        Me.TextBoxClosedItems.Name = "TextBoxClosedItems"
        Me.TextBoxClosedItems.ReadOnly = True
        Me.TextBoxClosedItems.Size = New System.Drawing.Size(74, 20)
        Me.TextBoxClosedItems.TabIndex = 383
        Me.TextBoxClosedItems.Text = "0"
        Me.TextBoxClosedItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxDlqItems
        '
        Me.TextBoxDlqItems.BackColor = System.Drawing.Color.White
        Me.TextBoxDlqItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBoxDlqItems.Location = New System.Drawing.Point(292, 246)
        Me.TextBoxDlqItems.Name = "TextBoxDlqItems"
        Me.TextBoxDlqItems.ReadOnly = True
        Me.TextBoxDlqItems.Size = New System.Drawing.Size(76, 20)
        Me.TextBoxDlqItems.TabIndex = 384
        Me.TextBoxDlqItems.Text = "0"
        Me.TextBoxDlqItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBoxDlqItems.Visible = False
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.None
        Me.BindingNavigator1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem})
        Me.BindingNavigator1.Location = New System.Drawing.Point(4, 193)
        Me.BindingNavigator1.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigator1.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigator1.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigator1.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator1.Size = New System.Drawing.Size(194, 25)
        Me.BindingNavigator1.TabIndex = 385
        Me.BindingNavigator1.Text = "BindingNavigator1"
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
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "reference1"
        Me.DataGridViewTextBoxColumn1.Frozen = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "Reference"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "client_code"
        Me.DataGridViewTextBoxColumn2.Frozen = True
        Me.DataGridViewTextBoxColumn2.HeaderText = "Code"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "account_name"
        Me.DataGridViewTextBoxColumn3.Frozen = True
        Me.DataGridViewTextBoxColumn3.HeaderText = "Name"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 150
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "gl4_name"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Account"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "dividend"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "n2"
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn5.HeaderText = "Dividend"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "average_share"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "n2"
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn6.HeaderText = "Average"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "mon1"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "n2"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn7.HeaderText = "Mon1"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "mon2"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "n2"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn8.HeaderText = "Mon2"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "mon3"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "n2"
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewTextBoxColumn9.HeaderText = "Mon3"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "mon4"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "n2"
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn10.HeaderText = "Mon4"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "mon5"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "n2"
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn11.HeaderText = "Mon5"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "mon6"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "n2"
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn12.HeaderText = "Mon6"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "mon7"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "n2"
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewTextBoxColumn13.HeaderText = "Mon7"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "mon8"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "n2"
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewTextBoxColumn14.HeaderText = "Mon8"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "mon9"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "n2"
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle27
        Me.DataGridViewTextBoxColumn15.HeaderText = "Mon9"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "mon10"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "n2"
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGridViewTextBoxColumn16.HeaderText = "Mon10"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "mon11"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "n2"
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn17.HeaderText = "Mon11"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "mon12"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "n2"
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridViewTextBoxColumn18.HeaderText = "Mon12"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "idclient"
        Me.DataGridViewTextBoxColumn19.HeaderText = "idclient"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Visible = False
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "idaccount_register"
        Me.DataGridViewTextBoxColumn20.HeaderText = "idaccount_register"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Visible = False
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "iddividend"
        Me.DataGridViewTextBoxColumn21.HeaderText = "iddividend"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.Visible = False
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "idgl4"
        Me.DataGridViewTextBoxColumn22.HeaderText = "idgl4"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.Visible = False
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "patref"
        Me.DataGridViewTextBoxColumn23.HeaderText = "patref"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.Visible = False
        '
        'frmPatRefComputationNoReference
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnDone
        Me.ClientSize = New System.Drawing.Size(984, 531)
        Me.Controls.Add(Me.BindingNavigator1)
        Me.Controls.Add(Me.TextBoxDlqItems)
        Me.Controls.Add(Me.TextBoxClosedItems)
        Me.Controls.Add(Me.TextBoxTotalAverage)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBoxTotalDividend)
        Me.Controls.Add(Me.TextBoxTotalItems)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.GroupBoxPostingParameters)
        Me.Controls.Add(Me.GroupBoxComputationParameters)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.lblProgress1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmPatRefComputationNoReference"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Patronage Refund Computation-No Reference"
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxComputationParameters.ResumeLayout(False)
        Me.GroupBoxComputationParameters.PerformLayout()
        CType(Me.NumericUpDownNumberMonths, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.GroupBoxPostingParameters.ResumeLayout(False)
        Me.GroupBoxPostingParameters.PerformLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
