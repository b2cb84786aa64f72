<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoanSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoanSetup))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.TextBoxSearch = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TableLayoutPanelLoanSetup = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBoxLoanCode = New System.Windows.Forms.TextBox()
        Me.TextBoxLoanTitle = New System.Windows.Forms.TextBox()
        Me.TextBoxInterestCode = New System.Windows.Forms.TextBox()
        Me.TextBoxInterestTitle = New System.Windows.Forms.TextBox()
        Me.TextBoxServiceFeeCode = New System.Windows.Forms.TextBox()
        Me.TextBoxFinesCode = New System.Windows.Forms.TextBox()
        Me.TextBoxServiceFeeTitle = New System.Windows.Forms.TextBox()
        Me.TextBoxFinesTitle = New System.Windows.Forms.TextBox()
        Me.ButtonInterest = New System.Windows.Forms.Button()
        Me.ButtonServiceFee = New System.Windows.Forms.Button()
        Me.ButtonFines = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxFinesRate = New System.Windows.Forms.TextBox()
        Me.TextBoxFinesRateAfter = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ButtonResetService = New System.Windows.Forms.Button()
        Me.ButtonResetInterest = New System.Windows.Forms.Button()
        Me.ButtonResetFines = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ButtonInterestDim = New System.Windows.Forms.Button()
        Me.ButtonServiceFeeDim = New System.Windows.Forms.Button()
        Me.ButtonResetInterestDim = New System.Windows.Forms.Button()
        Me.ButtonResetServiceDim = New System.Windows.Forms.Button()
        Me.TextBoxInterestCodeDim = New System.Windows.Forms.TextBox()
        Me.TextBoxServiceFeeCodeDim = New System.Windows.Forms.TextBox()
        Me.TextBoxInterestTitleDim = New System.Windows.Forms.TextBox()
        Me.TextBoxServiceFeeTitleDim = New System.Windows.Forms.TextBox()
        Me.DataGridViewLoan = New System.Windows.Forms.DataGridView()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonAddLoan = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonRemoveLoan = New System.Windows.Forms.ToolStripButton()
        Me.ButtonResetInterestReceivable = New System.Windows.Forms.Button()
        Me.ButtonInterestReceivable = New System.Windows.Forms.Button()
        Me.TextBoxInterestRecCode = New System.Windows.Forms.TextBox()
        Me.TextBoxInterestRecTitle = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanelLoanSetup.SuspendLayout()
        CType(Me.DataGridViewLoan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanelLoanSetup, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewLoan, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigator1, 0, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(705, 611)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSave, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBoxSearch, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 545)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(705, 66)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(582, 28)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 35)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(476, 28)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(100, 35)
        Me.ButtonSave.TabIndex = 1
        Me.ButtonSave.TabStop = False
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'TextBoxSearch
        '
        Me.TextBoxSearch.Location = New System.Drawing.Point(300, 28)
        Me.TextBoxSearch.Name = "TextBoxSearch"
        Me.TextBoxSearch.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxSearch.TabIndex = 2
        Me.TextBoxSearch.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(301, 6)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Search"
        '
        'TableLayoutPanelLoanSetup
        '
        Me.TableLayoutPanelLoanSetup.AutoSize = True
        Me.TableLayoutPanelLoanSetup.ColumnCount = 6
        Me.TableLayoutPanelLoanSetup.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelLoanSetup.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelLoanSetup.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelLoanSetup.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelLoanSetup.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelLoanSetup.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.TextBoxLoanCode, 3, 1)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.TextBoxLoanTitle, 4, 1)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.TextBoxInterestCode, 3, 4)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.TextBoxInterestTitle, 4, 4)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.TextBoxServiceFeeCode, 3, 5)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.TextBoxFinesCode, 3, 11)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.TextBoxServiceFeeTitle, 4, 5)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.TextBoxFinesTitle, 4, 11)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.ButtonInterest, 2, 4)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.ButtonServiceFee, 2, 5)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.ButtonFines, 2, 11)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.Label1, 3, 0)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.Label2, 4, 0)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.Label3, 2, 1)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.TextBoxFinesRate, 3, 13)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.TextBoxFinesRateAfter, 3, 14)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.Label4, 2, 13)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.Label5, 2, 14)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.ButtonResetService, 1, 5)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.ButtonResetInterest, 1, 4)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.ButtonResetFines, 1, 11)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.Panel1, 1, 2)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.Panel2, 1, 10)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.Label8, 2, 3)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.Label7, 2, 6)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.ButtonInterestDim, 2, 7)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.ButtonServiceFeeDim, 2, 8)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.ButtonResetInterestDim, 1, 7)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.ButtonResetServiceDim, 1, 8)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.TextBoxInterestCodeDim, 3, 7)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.TextBoxServiceFeeCodeDim, 3, 8)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.TextBoxInterestTitleDim, 4, 7)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.TextBoxServiceFeeTitleDim, 4, 8)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.ButtonResetInterestReceivable, 1, 9)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.ButtonInterestReceivable, 2, 9)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.TextBoxInterestRecCode, 3, 9)
        Me.TableLayoutPanelLoanSetup.Controls.Add(Me.TextBoxInterestRecTitle, 4, 9)
        Me.TableLayoutPanelLoanSetup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelLoanSetup.Location = New System.Drawing.Point(3, 58)
        Me.TableLayoutPanelLoanSetup.Name = "TableLayoutPanelLoanSetup"
        Me.TableLayoutPanelLoanSetup.RowCount = 15
        Me.TableLayoutPanelLoanSetup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelLoanSetup.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanSetup.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanSetup.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanSetup.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanSetup.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanSetup.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanSetup.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanSetup.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanSetup.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanSetup.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanSetup.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanSetup.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelLoanSetup.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanSetup.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelLoanSetup.Size = New System.Drawing.Size(699, 352)
        Me.TableLayoutPanelLoanSetup.TabIndex = 2
        '
        'TextBoxLoanCode
        '
        Me.TextBoxLoanCode.BackColor = System.Drawing.Color.White
        Me.TextBoxLoanCode.Location = New System.Drawing.Point(272, 23)
        Me.TextBoxLoanCode.Name = "TextBoxLoanCode"
        Me.TextBoxLoanCode.ReadOnly = True
        Me.TextBoxLoanCode.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxLoanCode.TabIndex = 1
        Me.TextBoxLoanCode.TabStop = False
        '
        'TextBoxLoanTitle
        '
        Me.TextBoxLoanTitle.BackColor = System.Drawing.Color.White
        Me.TextBoxLoanTitle.Location = New System.Drawing.Point(378, 23)
        Me.TextBoxLoanTitle.Name = "TextBoxLoanTitle"
        Me.TextBoxLoanTitle.ReadOnly = True
        Me.TextBoxLoanTitle.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxLoanTitle.TabIndex = 2
        Me.TextBoxLoanTitle.TabStop = False
        '
        'TextBoxInterestCode
        '
        Me.TextBoxInterestCode.BackColor = System.Drawing.Color.White
        Me.TextBoxInterestCode.Location = New System.Drawing.Point(272, 89)
        Me.TextBoxInterestCode.Name = "TextBoxInterestCode"
        Me.TextBoxInterestCode.ReadOnly = True
        Me.TextBoxInterestCode.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxInterestCode.TabIndex = 3
        Me.TextBoxInterestCode.TabStop = False
        '
        'TextBoxInterestTitle
        '
        Me.TextBoxInterestTitle.BackColor = System.Drawing.Color.White
        Me.TextBoxInterestTitle.Location = New System.Drawing.Point(378, 89)
        Me.TextBoxInterestTitle.Name = "TextBoxInterestTitle"
        Me.TextBoxInterestTitle.ReadOnly = True
        Me.TextBoxInterestTitle.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxInterestTitle.TabIndex = 4
        Me.TextBoxInterestTitle.TabStop = False
        '
        'TextBoxServiceFeeCode
        '
        Me.TextBoxServiceFeeCode.BackColor = System.Drawing.Color.White
        Me.TextBoxServiceFeeCode.Location = New System.Drawing.Point(272, 118)
        Me.TextBoxServiceFeeCode.Name = "TextBoxServiceFeeCode"
        Me.TextBoxServiceFeeCode.ReadOnly = True
        Me.TextBoxServiceFeeCode.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxServiceFeeCode.TabIndex = 5
        Me.TextBoxServiceFeeCode.TabStop = False
        '
        'TextBoxFinesCode
        '
        Me.TextBoxFinesCode.BackColor = System.Drawing.Color.White
        Me.TextBoxFinesCode.Location = New System.Drawing.Point(272, 274)
        Me.TextBoxFinesCode.Name = "TextBoxFinesCode"
        Me.TextBoxFinesCode.ReadOnly = True
        Me.TextBoxFinesCode.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxFinesCode.TabIndex = 6
        Me.TextBoxFinesCode.TabStop = False
        '
        'TextBoxServiceFeeTitle
        '
        Me.TextBoxServiceFeeTitle.BackColor = System.Drawing.Color.White
        Me.TextBoxServiceFeeTitle.Location = New System.Drawing.Point(378, 118)
        Me.TextBoxServiceFeeTitle.Name = "TextBoxServiceFeeTitle"
        Me.TextBoxServiceFeeTitle.ReadOnly = True
        Me.TextBoxServiceFeeTitle.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxServiceFeeTitle.TabIndex = 7
        Me.TextBoxServiceFeeTitle.TabStop = False
        '
        'TextBoxFinesTitle
        '
        Me.TextBoxFinesTitle.BackColor = System.Drawing.Color.White
        Me.TextBoxFinesTitle.Location = New System.Drawing.Point(378, 274)
        Me.TextBoxFinesTitle.Name = "TextBoxFinesTitle"
        Me.TextBoxFinesTitle.ReadOnly = True
        Me.TextBoxFinesTitle.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxFinesTitle.TabIndex = 8
        Me.TextBoxFinesTitle.TabStop = False
        '
        'ButtonInterest
        '
        Me.ButtonInterest.Location = New System.Drawing.Point(104, 89)
        Me.ButtonInterest.Name = "ButtonInterest"
        Me.ButtonInterest.Size = New System.Drawing.Size(127, 23)
        Me.ButtonInterest.TabIndex = 0
        Me.ButtonInterest.Text = "Interest Code"
        Me.ButtonInterest.UseVisualStyleBackColor = True
        '
        'ButtonServiceFee
        '
        Me.ButtonServiceFee.Location = New System.Drawing.Point(104, 118)
        Me.ButtonServiceFee.Name = "ButtonServiceFee"
        Me.ButtonServiceFee.Size = New System.Drawing.Size(127, 23)
        Me.ButtonServiceFee.TabIndex = 9
        Me.ButtonServiceFee.Text = "Service Fee Code"
        Me.ButtonServiceFee.UseVisualStyleBackColor = True
        '
        'ButtonFines
        '
        Me.ButtonFines.Location = New System.Drawing.Point(104, 274)
        Me.ButtonFines.Name = "ButtonFines"
        Me.ButtonFines.Size = New System.Drawing.Size(127, 23)
        Me.ButtonFines.TabIndex = 10
        Me.ButtonFines.Text = "Fines Code"
        Me.ButtonFines.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(272, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Account Code"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(378, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Account Title"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(104, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 26)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Loan Type"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxFinesRate
        '
        Me.TextBoxFinesRate.Location = New System.Drawing.Point(272, 303)
        Me.TextBoxFinesRate.MaxLength = 5
        Me.TextBoxFinesRate.Name = "TextBoxFinesRate"
        Me.TextBoxFinesRate.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxFinesRate.TabIndex = 14
        '
        'TextBoxFinesRateAfter
        '
        Me.TextBoxFinesRateAfter.Location = New System.Drawing.Point(272, 329)
        Me.TextBoxFinesRateAfter.MaxLength = 5
        Me.TextBoxFinesRateAfter.Name = "TextBoxFinesRateAfter"
        Me.TextBoxFinesRateAfter.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxFinesRateAfter.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(104, 300)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(162, 26)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Fines Rate (%)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(104, 326)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(162, 26)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Fines Rate After Term (%)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ButtonResetService
        '
        Me.ButtonResetService.Location = New System.Drawing.Point(23, 118)
        Me.ButtonResetService.Name = "ButtonResetService"
        Me.ButtonResetService.Size = New System.Drawing.Size(75, 23)
        Me.ButtonResetService.TabIndex = 18
        Me.ButtonResetService.Text = "Reset"
        Me.ButtonResetService.UseVisualStyleBackColor = True
        '
        'ButtonResetInterest
        '
        Me.ButtonResetInterest.Location = New System.Drawing.Point(23, 89)
        Me.ButtonResetInterest.Name = "ButtonResetInterest"
        Me.ButtonResetInterest.Size = New System.Drawing.Size(75, 23)
        Me.ButtonResetInterest.TabIndex = 19
        Me.ButtonResetInterest.Text = "Reset"
        Me.ButtonResetInterest.UseVisualStyleBackColor = True
        '
        'ButtonResetFines
        '
        Me.ButtonResetFines.Location = New System.Drawing.Point(23, 274)
        Me.ButtonResetFines.Name = "ButtonResetFines"
        Me.ButtonResetFines.Size = New System.Drawing.Size(75, 23)
        Me.ButtonResetFines.TabIndex = 20
        Me.ButtonResetFines.Text = "Reset"
        Me.ButtonResetFines.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.TableLayoutPanelLoanSetup.SetColumnSpan(Me.Panel1, 4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(23, 58)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 12, 3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(656, 2)
        Me.Panel1.TabIndex = 21
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.TableLayoutPanelLoanSetup.SetColumnSpan(Me.Panel2, 4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(23, 257)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(656, 2)
        Me.Panel2.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.TableLayoutPanelLoanSetup.SetColumnSpan(Me.Label8, 2)
        Me.Label8.Location = New System.Drawing.Point(104, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(5)
        Me.Label8.Size = New System.Drawing.Size(155, 23)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Select from Interest accounts"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(104, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(5)
        Me.Label7.Size = New System.Drawing.Size(162, 23)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Interest Accounts (Diminishing)"
        '
        'ButtonInterestDim
        '
        Me.ButtonInterestDim.Location = New System.Drawing.Point(104, 170)
        Me.ButtonInterestDim.Name = "ButtonInterestDim"
        Me.ButtonInterestDim.Size = New System.Drawing.Size(127, 23)
        Me.ButtonInterestDim.TabIndex = 26
        Me.ButtonInterestDim.Text = "Interest Code"
        Me.ButtonInterestDim.UseVisualStyleBackColor = True
        '
        'ButtonServiceFeeDim
        '
        Me.ButtonServiceFeeDim.Location = New System.Drawing.Point(104, 199)
        Me.ButtonServiceFeeDim.Name = "ButtonServiceFeeDim"
        Me.ButtonServiceFeeDim.Size = New System.Drawing.Size(127, 23)
        Me.ButtonServiceFeeDim.TabIndex = 27
        Me.ButtonServiceFeeDim.Text = "Service Fee Code"
        Me.ButtonServiceFeeDim.UseVisualStyleBackColor = True
        '
        'ButtonResetInterestDim
        '
        Me.ButtonResetInterestDim.Location = New System.Drawing.Point(23, 170)
        Me.ButtonResetInterestDim.Name = "ButtonResetInterestDim"
        Me.ButtonResetInterestDim.Size = New System.Drawing.Size(75, 23)
        Me.ButtonResetInterestDim.TabIndex = 28
        Me.ButtonResetInterestDim.Text = "Reset"
        Me.ButtonResetInterestDim.UseVisualStyleBackColor = True
        '
        'ButtonResetServiceDim
        '
        Me.ButtonResetServiceDim.Location = New System.Drawing.Point(23, 199)
        Me.ButtonResetServiceDim.Name = "ButtonResetServiceDim"
        Me.ButtonResetServiceDim.Size = New System.Drawing.Size(75, 23)
        Me.ButtonResetServiceDim.TabIndex = 29
        Me.ButtonResetServiceDim.Text = "Reset"
        Me.ButtonResetServiceDim.UseVisualStyleBackColor = True
        '
        'TextBoxInterestCodeDim
        '
        Me.TextBoxInterestCodeDim.Location = New System.Drawing.Point(272, 170)
        Me.TextBoxInterestCodeDim.Name = "TextBoxInterestCodeDim"
        Me.TextBoxInterestCodeDim.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxInterestCodeDim.TabIndex = 30
        '
        'TextBoxServiceFeeCodeDim
        '
        Me.TextBoxServiceFeeCodeDim.Location = New System.Drawing.Point(272, 199)
        Me.TextBoxServiceFeeCodeDim.Name = "TextBoxServiceFeeCodeDim"
        Me.TextBoxServiceFeeCodeDim.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxServiceFeeCodeDim.TabIndex = 31
        '
        'TextBoxInterestTitleDim
        '
        Me.TextBoxInterestTitleDim.Location = New System.Drawing.Point(378, 170)
        Me.TextBoxInterestTitleDim.Name = "TextBoxInterestTitleDim"
        Me.TextBoxInterestTitleDim.Size = New System.Drawing.Size(301, 20)
        Me.TextBoxInterestTitleDim.TabIndex = 32
        '
        'TextBoxServiceFeeTitleDim
        '
        Me.TextBoxServiceFeeTitleDim.Location = New System.Drawing.Point(378, 199)
        Me.TextBoxServiceFeeTitleDim.Name = "TextBoxServiceFeeTitleDim"
        Me.TextBoxServiceFeeTitleDim.Size = New System.Drawing.Size(300, 20)
        Me.TextBoxServiceFeeTitleDim.TabIndex = 33
        '
        'DataGridViewLoan
        '
        Me.DataGridViewLoan.AllowUserToAddRows = False
        Me.DataGridViewLoan.AllowUserToDeleteRows = False
        Me.DataGridViewLoan.AllowUserToResizeColumns = False
        Me.DataGridViewLoan.AllowUserToResizeRows = False
        Me.DataGridViewLoan.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLoan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLoan.Location = New System.Drawing.Point(3, 416)
        Me.DataGridViewLoan.MultiSelect = False
        Me.DataGridViewLoan.Name = "DataGridViewLoan"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLoan.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewLoan.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewLoan.Size = New System.Drawing.Size(699, 98)
        Me.DataGridViewLoan.StandardTab = True
        Me.DataGridViewLoan.TabIndex = 3
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.Color.Black
        Me.LabelTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LabelTitle.Location = New System.Drawing.Point(0, 0)
        Me.LabelTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(705, 35)
        Me.LabelTitle.TabIndex = 5
        Me.LabelTitle.Text = "Loan Setup"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.AutoSize = False
        Me.BindingNavigator1.BackColor = System.Drawing.Color.Transparent
        Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.ToolStripButtonAddLoan, Me.ToolStripButtonRemoveLoan})
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 517)
        Me.BindingNavigator1.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigator1.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigator1.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigator1.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator1.Size = New System.Drawing.Size(705, 28)
        Me.BindingNavigator1.TabIndex = 6
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(35, 25)
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Total number of items"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 25)
        Me.BindingNavigatorMoveFirstItem.Text = "Move first"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 25)
        Me.BindingNavigatorMovePreviousItem.Text = "Move previous"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 28)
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
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 28)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 25)
        Me.BindingNavigatorMoveNextItem.Text = "Move next"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 25)
        Me.BindingNavigatorMoveLastItem.Text = "Move last"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButtonAddLoan
        '
        Me.ToolStripButtonAddLoan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonAddLoan.Image = CType(resources.GetObject("ToolStripButtonAddLoan.Image"), System.Drawing.Image)
        Me.ToolStripButtonAddLoan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonAddLoan.Name = "ToolStripButtonAddLoan"
        Me.ToolStripButtonAddLoan.Size = New System.Drawing.Size(71, 25)
        Me.ToolStripButtonAddLoan.Text = "Add a Loan"
        '
        'ToolStripButtonRemoveLoan
        '
        Me.ToolStripButtonRemoveLoan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonRemoveLoan.Image = CType(resources.GetObject("ToolStripButtonRemoveLoan.Image"), System.Drawing.Image)
        Me.ToolStripButtonRemoveLoan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonRemoveLoan.Name = "ToolStripButtonRemoveLoan"
        Me.ToolStripButtonRemoveLoan.Size = New System.Drawing.Size(92, 25)
        Me.ToolStripButtonRemoveLoan.Text = "Remove a Loan"
        '
        'ButtonResetInterestReceivable
        '
        Me.ButtonResetInterestReceivable.Location = New System.Drawing.Point(23, 228)
        Me.ButtonResetInterestReceivable.Name = "ButtonResetInterestReceivable"
        Me.ButtonResetInterestReceivable.Size = New System.Drawing.Size(75, 23)
        Me.ButtonResetInterestReceivable.TabIndex = 34
        Me.ButtonResetInterestReceivable.Text = "Reset"
        Me.ButtonResetInterestReceivable.UseVisualStyleBackColor = True
        '
        'ButtonInterestReceivable
        '
        Me.ButtonInterestReceivable.Location = New System.Drawing.Point(104, 228)
        Me.ButtonInterestReceivable.Name = "ButtonInterestReceivable"
        Me.ButtonInterestReceivable.Size = New System.Drawing.Size(127, 23)
        Me.ButtonInterestReceivable.TabIndex = 35
        Me.ButtonInterestReceivable.Text = "Interest Receivable Code"
        Me.ButtonInterestReceivable.UseVisualStyleBackColor = True
        '
        'TextBoxInterestRecCode
        '
        Me.TextBoxInterestRecCode.Location = New System.Drawing.Point(272, 228)
        Me.TextBoxInterestRecCode.Name = "TextBoxInterestRecCode"
        Me.TextBoxInterestRecCode.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxInterestRecCode.TabIndex = 36
        '
        'TextBoxInterestRecTitle
        '
        Me.TextBoxInterestRecTitle.Location = New System.Drawing.Point(378, 228)
        Me.TextBoxInterestRecTitle.Name = "TextBoxInterestRecTitle"
        Me.TextBoxInterestRecTitle.Size = New System.Drawing.Size(301, 20)
        Me.TextBoxInterestRecTitle.TabIndex = 37
        '
        'frmLoanSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(715, 621)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoanSetup"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Loan Setup"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanelLoanSetup.ResumeLayout(False)
        Me.TableLayoutPanelLoanSetup.PerformLayout()
        CType(Me.DataGridViewLoan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanelLoanSetup As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonInterest As System.Windows.Forms.Button
    Friend WithEvents TextBoxLoanCode As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxLoanTitle As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxInterestCode As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxInterestTitle As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxServiceFeeCode As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFinesCode As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxServiceFeeTitle As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFinesTitle As System.Windows.Forms.TextBox
    Friend WithEvents ButtonServiceFee As System.Windows.Forms.Button
    Friend WithEvents ButtonFines As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewLoan As System.Windows.Forms.DataGridView
    Friend WithEvents TextBoxFinesRate As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxFinesRateAfter As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents TextBoxSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonAddLoan As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonRemoveLoan As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonResetService As System.Windows.Forms.Button
    Friend WithEvents ButtonResetInterest As System.Windows.Forms.Button
    Friend WithEvents ButtonResetFines As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ButtonInterestDim As System.Windows.Forms.Button
    Friend WithEvents ButtonServiceFeeDim As System.Windows.Forms.Button
    Friend WithEvents ButtonResetInterestDim As System.Windows.Forms.Button
    Friend WithEvents ButtonResetServiceDim As System.Windows.Forms.Button
    Friend WithEvents TextBoxInterestCodeDim As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxServiceFeeCodeDim As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxInterestTitleDim As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxServiceFeeTitleDim As System.Windows.Forms.TextBox
    Friend WithEvents ButtonResetInterestReceivable As System.Windows.Forms.Button
    Friend WithEvents ButtonInterestReceivable As System.Windows.Forms.Button
    Friend WithEvents TextBoxInterestRecCode As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxInterestRecTitle As System.Windows.Forms.TextBox
End Class
