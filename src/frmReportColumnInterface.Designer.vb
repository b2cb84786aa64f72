<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportColumnInterface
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
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.LabelJournal = New System.Windows.Forms.Label()
        Me.ComboBoxJournal = New System.Windows.Forms.ComboBox()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ButtonRemove = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.DataGridViewColumns = New System.Windows.Forms.DataGridView()
        Me.ColumnAccount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDebit = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.DataGridViewColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridViewColumns, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(624, 401)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LabelTitle
        '
        Me.LabelTitle.AutoSize = True
        Me.LabelTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LabelTitle.Location = New System.Drawing.Point(3, 0)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(190, 20)
        Me.LabelTitle.TabIndex = 0
        Me.LabelTitle.Text = "Report Column Interface"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelJournal)
        Me.FlowLayoutPanel1.Controls.Add(Me.ComboBoxJournal)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonAdd)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonRemove)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonSave)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnClose)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 23)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(618, 29)
        Me.FlowLayoutPanel1.TabIndex = 1
        '
        'LabelJournal
        '
        Me.LabelJournal.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LabelJournal.AutoSize = True
        Me.LabelJournal.Location = New System.Drawing.Point(3, 8)
        Me.LabelJournal.Name = "LabelJournal"
        Me.LabelJournal.Size = New System.Drawing.Size(41, 13)
        Me.LabelJournal.TabIndex = 0
        Me.LabelJournal.Text = "Journal"
        '
        'ComboBoxJournal
        '
        Me.ComboBoxJournal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxJournal.Location = New System.Drawing.Point(50, 4)
        Me.ComboBoxJournal.Name = "ComboBoxJournal"
        Me.ComboBoxJournal.Size = New System.Drawing.Size(250, 21)
        Me.ComboBoxJournal.TabIndex = 1
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(306, 3)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(90, 23)
        Me.ButtonAdd.TabIndex = 2
        Me.ButtonAdd.Text = "&Add Account"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ButtonRemove
        '
        Me.ButtonRemove.Location = New System.Drawing.Point(402, 3)
        Me.ButtonRemove.Name = "ButtonRemove"
        Me.ButtonRemove.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRemove.TabIndex = 3
        Me.ButtonRemove.Text = "&Remove"
        Me.ButtonRemove.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(483, 3)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 4
        Me.ButtonSave.Text = "&Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(564, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'DataGridViewColumns
        '
        Me.DataGridViewColumns.AllowUserToAddRows = False
        Me.DataGridViewColumns.AutoGenerateColumns = False
        Me.DataGridViewColumns.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewColumns.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnAccount, Me.ColumnDebit})
        Me.DataGridViewColumns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewColumns.Location = New System.Drawing.Point(3, 58)
        Me.DataGridViewColumns.Name = "DataGridViewColumns"
        Me.DataGridViewColumns.Size = New System.Drawing.Size(618, 340)
        Me.DataGridViewColumns.TabIndex = 2
        '
        'ColumnAccount
        '
        Me.ColumnAccount.DataPropertyName = "account"
        Me.ColumnAccount.HeaderText = "Account"
        Me.ColumnAccount.Name = "ColumnAccount"
        Me.ColumnAccount.ReadOnly = True
        Me.ColumnAccount.Width = 400
        '
        'ColumnDebit
        '
        Me.ColumnDebit.DataPropertyName = "debit"
        Me.ColumnDebit.HeaderText = "Debit"
        Me.ColumnDebit.Name = "ColumnDebit"
        '
        'frmReportColumnInterface
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 401)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmReportColumnInterface"
        Me.Text = "Report Column Interface"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.DataGridViewColumns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents LabelJournal As System.Windows.Forms.Label
    Friend WithEvents ComboBoxJournal As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonRemove As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents DataGridViewColumns As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnAccount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDebit As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
