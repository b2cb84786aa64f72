<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportL_AccountMultiColumns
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
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.LabelFrom = New System.Windows.Forms.Label()
        Me.DateTimePickerFrom = New System.Windows.Forms.DateTimePicker()
        Me.LabelTo = New System.Windows.Forms.Label()
        Me.DateTimePickerTo = New System.Windows.Forms.DateTimePicker()
        Me.LabelFilter = New System.Windows.Forms.Label()
        Me.ComboBoxFilter = New System.Windows.Forms.ComboBox()
        Me.LabelFilter2 = New System.Windows.Forms.Label()
        Me.ComboBoxFilter2 = New System.Windows.Forms.ComboBox()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.LabelTotals = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LabelTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ReportViewer1, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(944, 601)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LabelTitle
        '
        Me.LabelTitle.AutoSize = True
        Me.LabelTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.TabIndex = 0
        Me.LabelTitle.Text = "Account Balance ( Multi-Columns )"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelFrom)
        Me.FlowLayoutPanel1.Controls.Add(Me.DateTimePickerFrom)
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelTo)
        Me.FlowLayoutPanel1.Controls.Add(Me.DateTimePickerTo)
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelFilter)
        Me.FlowLayoutPanel1.Controls.Add(Me.ComboBoxFilter)
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelFilter2)
        Me.FlowLayoutPanel1.Controls.Add(Me.ComboBoxFilter2)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonRefresh)
        Me.FlowLayoutPanel1.Controls.Add(Me.ButtonPrint)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnClose)
        Me.FlowLayoutPanel1.Controls.Add(Me.LabelTotals)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.TabIndex = 1
        '
        'LabelFrom
        '
        Me.LabelFrom.AutoSize = True
        Me.LabelFrom.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.LabelFrom.Text = "From"
        Me.LabelFrom.Name = "LabelFrom"
        Me.LabelFrom.TabIndex = 11
        '
        'DateTimePickerFrom
        '
        Me.DateTimePickerFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerFrom.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePickerFrom.Name = "DateTimePickerFrom"
        Me.DateTimePickerFrom.TabIndex = 12
        '
        'LabelTo
        '
        Me.LabelTo.AutoSize = True
        Me.LabelTo.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.LabelTo.Text = "As of"
        Me.LabelTo.Name = "LabelTo"
        Me.LabelTo.TabIndex = 1
        '
        'DateTimePickerTo
        '
        Me.DateTimePickerTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePickerTo.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePickerTo.Name = "DateTimePickerTo"
        Me.DateTimePickerTo.TabIndex = 2
        '
        'LabelFilter
        '
        Me.LabelFilter.AutoSize = True
        Me.LabelFilter.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.LabelFilter.Text = "Client Type"
        Me.LabelFilter.Name = "LabelFilter"
        Me.LabelFilter.TabIndex = 3
        '
        'ComboBoxFilter
        '
        Me.ComboBoxFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFilter.Size = New System.Drawing.Size(220, 21)
        Me.ComboBoxFilter.Name = "ComboBoxFilter"
        Me.ComboBoxFilter.TabIndex = 4
        '
        'LabelFilter2
        '
        Me.LabelFilter2.AutoSize = True
        Me.LabelFilter2.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.LabelFilter2.Text = "Project"
        Me.LabelFilter2.Name = "LabelFilter2"
        Me.LabelFilter2.TabIndex = 5
        '
        'ComboBoxFilter2
        '
        Me.ComboBoxFilter2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxFilter2.Size = New System.Drawing.Size(220, 21)
        Me.ComboBoxFilter2.Name = "ComboBoxFilter2"
        Me.ComboBoxFilter2.TabIndex = 6
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Size = New System.Drawing.Size(75, 25)
        Me.ButtonRefresh.Text = "&Refresh"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.TabIndex = 7
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Size = New System.Drawing.Size(75, 25)
        Me.ButtonPrint.Text = "&Print"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.TabIndex = 8
        '
        'btnClose
        '
        Me.btnClose.Size = New System.Drawing.Size(75, 25)
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 9
        '
        'LabelTotals
        '
        Me.LabelTotals.AutoSize = True
        Me.LabelTotals.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.LabelTotals.Text = ""
        Me.LabelTotals.Name = "LabelTotals"
        Me.LabelTotals.TabIndex = 10
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.TabIndex = 2
        '
        'frmReportL_AccountMultiColumns
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 601)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmReportL_AccountMultiColumns"
        Me.Text = "Account Balance ( Multi-Columns )"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelTitle As System.Windows.Forms.Label
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents LabelFrom As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabelTo As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabelFilter As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFilter As System.Windows.Forms.ComboBox
    Friend WithEvents LabelFilter2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxFilter2 As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonRefresh As System.Windows.Forms.Button
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents LabelTotals As System.Windows.Forms.Label
End Class
