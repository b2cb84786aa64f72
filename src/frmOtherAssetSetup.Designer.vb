<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOtherAssetSetup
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
        Me.ButtonRemove = New System.Windows.Forms.Button()
        Me.ButtonAddTitle = New System.Windows.Forms.Button()
        Me.ButtonSelectGL = New System.Windows.Forms.Button()
        Me.DataGridViewAccount = New System.Windows.Forms.DataGridView()
        Me.other_assets_title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.account10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.project1_idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.project2_idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.project3_idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.project4_idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.project5_idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.project6_idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.project7_idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.project8_idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.project9_idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.project10_idgl4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idother_assets = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.ButtonResetGL = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.DataGridViewAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewAccount, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(794, 571)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 8
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnClose, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonRemove, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonAddTitle, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonResetGL, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonSelectGL, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 510)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(794, 61)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(671, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 35)
        Me.btnClose.TabIndex = 0
        Me.btnClose.TabStop = False
        Me.btnClose.Text = "Close (Esc)"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ButtonRemove
        '
        Me.ButtonRemove.Location = New System.Drawing.Point(545, 3)
        Me.ButtonRemove.Name = "ButtonRemove"
        Me.ButtonRemove.Size = New System.Drawing.Size(100, 35)
        Me.ButtonRemove.TabIndex = 2
        Me.ButtonRemove.TabStop = False
        Me.ButtonRemove.Text = "Remove Title"
        Me.ButtonRemove.UseVisualStyleBackColor = True
        '
        'ButtonAddTitle
        '
        Me.ButtonAddTitle.Location = New System.Drawing.Point(439, 3)
        Me.ButtonAddTitle.Name = "ButtonAddTitle"
        Me.ButtonAddTitle.Size = New System.Drawing.Size(100, 35)
        Me.ButtonAddTitle.TabIndex = 3
        Me.ButtonAddTitle.TabStop = False
        Me.ButtonAddTitle.Text = "Add Title"
        Me.ButtonAddTitle.UseVisualStyleBackColor = True
        '
        'ButtonSelectGL
        '
        Me.ButtonSelectGL.Location = New System.Drawing.Point(227, 3)
        Me.ButtonSelectGL.Name = "ButtonSelectGL"
        Me.ButtonSelectGL.Size = New System.Drawing.Size(100, 35)
        Me.ButtonSelectGL.TabIndex = 4
        Me.ButtonSelectGL.TabStop = False
        Me.ButtonSelectGL.Text = "Select GL (Enter)"
        Me.ButtonSelectGL.UseVisualStyleBackColor = True
        '
        'DataGridViewAccount
        '
        Me.DataGridViewAccount.AllowUserToAddRows = False
        Me.DataGridViewAccount.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccount.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewAccount.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewAccount.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.other_assets_title, Me.account1, Me.account2, Me.account3, Me.account4, Me.account5, Me.account6, Me.account7, Me.account8, Me.account9, Me.account10, Me.project1_idgl4, Me.project2_idgl4, Me.project3_idgl4, Me.project4_idgl4, Me.project5_idgl4, Me.project6_idgl4, Me.project7_idgl4, Me.project8_idgl4, Me.project9_idgl4, Me.project10_idgl4, Me.idother_assets})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewAccount.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewAccount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAccount.Location = New System.Drawing.Point(3, 38)
        Me.DataGridViewAccount.Name = "DataGridViewAccount"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAccount.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewAccount.Size = New System.Drawing.Size(788, 469)
        Me.DataGridViewAccount.TabIndex = 3
        '
        'other_assets_title
        '
        Me.other_assets_title.DataPropertyName = "other_assets_title"
        Me.other_assets_title.HeaderText = "Other Assets Title"
        Me.other_assets_title.Name = "other_assets_title"
        Me.other_assets_title.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.other_assets_title.Width = 300
        '
        'account1
        '
        Me.account1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.account1.DataPropertyName = "account1"
        Me.account1.HeaderText = "Project 1"
        Me.account1.Name = "account1"
        Me.account1.ReadOnly = True
        Me.account1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.account1.Width = 50
        '
        'account2
        '
        Me.account2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.account2.DataPropertyName = "account2"
        Me.account2.HeaderText = "Project 2"
        Me.account2.Name = "account2"
        Me.account2.ReadOnly = True
        Me.account2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.account2.Width = 50
        '
        'account3
        '
        Me.account3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.account3.DataPropertyName = "account3"
        Me.account3.HeaderText = "Project 3"
        Me.account3.Name = "account3"
        Me.account3.ReadOnly = True
        Me.account3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.account3.Width = 50
        '
        'account4
        '
        Me.account4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.account4.DataPropertyName = "account4"
        Me.account4.HeaderText = "Project 4"
        Me.account4.Name = "account4"
        Me.account4.ReadOnly = True
        Me.account4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.account4.Width = 50
        '
        'account5
        '
        Me.account5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.account5.DataPropertyName = "account5"
        Me.account5.HeaderText = "Project 5"
        Me.account5.Name = "account5"
        Me.account5.ReadOnly = True
        Me.account5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.account5.Width = 50
        '
        'account6
        '
        Me.account6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.account6.DataPropertyName = "account6"
        Me.account6.HeaderText = "Project 6"
        Me.account6.Name = "account6"
        Me.account6.ReadOnly = True
        Me.account6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.account6.Width = 50
        '
        'account7
        '
        Me.account7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.account7.DataPropertyName = "account7"
        Me.account7.HeaderText = "Project 7"
        Me.account7.Name = "account7"
        Me.account7.ReadOnly = True
        Me.account7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.account7.Width = 50
        '
        'account8
        '
        Me.account8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.account8.DataPropertyName = "account8"
        Me.account8.HeaderText = "Project 8"
        Me.account8.Name = "account8"
        Me.account8.ReadOnly = True
        Me.account8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.account8.Width = 50
        '
        'account9
        '
        Me.account9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.account9.DataPropertyName = "account9"
        Me.account9.HeaderText = "Project 9"
        Me.account9.Name = "account9"
        Me.account9.ReadOnly = True
        Me.account9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.account9.Width = 50
        '
        'account10
        '
        Me.account10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.account10.DataPropertyName = "account10"
        Me.account10.HeaderText = "Project 10"
        Me.account10.Name = "account10"
        Me.account10.ReadOnly = True
        Me.account10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.account10.Width = 55
        '
        'project1_idgl4
        '
        Me.project1_idgl4.DataPropertyName = "project1_idgl4"
        Me.project1_idgl4.HeaderText = "project1_idgl4"
        Me.project1_idgl4.Name = "project1_idgl4"
        Me.project1_idgl4.Visible = False
        '
        'project2_idgl4
        '
        Me.project2_idgl4.DataPropertyName = "project2_idgl4"
        Me.project2_idgl4.HeaderText = "project2_idgl4"
        Me.project2_idgl4.Name = "project2_idgl4"
        Me.project2_idgl4.Visible = False
        '
        'project3_idgl4
        '
        Me.project3_idgl4.DataPropertyName = "project3_idgl4"
        Me.project3_idgl4.HeaderText = "project3_idgl4"
        Me.project3_idgl4.Name = "project3_idgl4"
        Me.project3_idgl4.Visible = False
        '
        'project4_idgl4
        '
        Me.project4_idgl4.DataPropertyName = "project4_idgl4"
        Me.project4_idgl4.HeaderText = "project4_idgl4"
        Me.project4_idgl4.Name = "project4_idgl4"
        Me.project4_idgl4.Visible = False
        '
        'project5_idgl4
        '
        Me.project5_idgl4.DataPropertyName = "project5_idgl4"
        Me.project5_idgl4.HeaderText = "project5_idgl4"
        Me.project5_idgl4.Name = "project5_idgl4"
        Me.project5_idgl4.Visible = False
        '
        'project6_idgl4
        '
        Me.project6_idgl4.DataPropertyName = "project6_idgl4"
        Me.project6_idgl4.HeaderText = "project6_idgl4"
        Me.project6_idgl4.Name = "project6_idgl4"
        Me.project6_idgl4.Visible = False
        '
        'project7_idgl4
        '
        Me.project7_idgl4.DataPropertyName = "project7_idgl4"
        Me.project7_idgl4.HeaderText = "project7_idgl4"
        Me.project7_idgl4.Name = "project7_idgl4"
        Me.project7_idgl4.Visible = False
        '
        'project8_idgl4
        '
        Me.project8_idgl4.DataPropertyName = "project8_idgl4"
        Me.project8_idgl4.HeaderText = "project8_idgl4"
        Me.project8_idgl4.Name = "project8_idgl4"
        Me.project8_idgl4.Visible = False
        '
        'project9_idgl4
        '
        Me.project9_idgl4.DataPropertyName = "project9_idgl4"
        Me.project9_idgl4.HeaderText = "project9_idgl4"
        Me.project9_idgl4.Name = "project9_idgl4"
        Me.project9_idgl4.Visible = False
        '
        'project10_idgl4
        '
        Me.project10_idgl4.DataPropertyName = "project10_idgl4"
        Me.project10_idgl4.HeaderText = "project10_idgl4"
        Me.project10_idgl4.Name = "project10_idgl4"
        Me.project10_idgl4.Visible = False
        '
        'idother_assets
        '
        Me.idother_assets.DataPropertyName = "idother_assets"
        Me.idother_assets.HeaderText = "idother_assets"
        Me.idother_assets.Name = "idother_assets"
        Me.idother_assets.Visible = False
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
        Me.LabelTitle.TabIndex = 5
        Me.LabelTitle.Text = "Other Assets Setup"
        Me.LabelTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonResetGL
        '
        Me.ButtonResetGL.Location = New System.Drawing.Point(333, 3)
        Me.ButtonResetGL.Name = "ButtonResetGL"
        Me.ButtonResetGL.Size = New System.Drawing.Size(100, 35)
        Me.ButtonResetGL.TabIndex = 5
        Me.ButtonResetGL.TabStop = False
        Me.ButtonResetGL.Text = "Reset GL"
        Me.ButtonResetGL.UseVisualStyleBackColor = True
        '
        'frmOtherAssetSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 571)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmOtherAssetSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Other Assets Setup"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.DataGridViewAccount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As Windows.Forms.TableLayoutPanel
    Friend WithEvents btnClose As Windows.Forms.Button
    Friend WithEvents DataGridViewAccount As Windows.Forms.DataGridView
    Friend WithEvents LabelTitle As Windows.Forms.Label
    Friend WithEvents ButtonRemove As Windows.Forms.Button
    Friend WithEvents ButtonAddTitle As Windows.Forms.Button
    Friend WithEvents ButtonSelectGL As Windows.Forms.Button
    Friend WithEvents other_assets_title As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account1 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account2 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account3 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account4 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account5 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account6 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account7 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account8 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account9 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents account10 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents project1_idgl4 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents project2_idgl4 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents project3_idgl4 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents project4_idgl4 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents project5_idgl4 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents project6_idgl4 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents project7_idgl4 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents project8_idgl4 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents project9_idgl4 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents project10_idgl4 As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idother_assets As Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonResetGL As Windows.Forms.Button
End Class
