<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptBalanceSheetConsolidated
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ReportDataSource15 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.rvConsolidated = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.BalanceSheetBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.dsBalanceSheetConsolidated = New PririBex.dsBalanceSheetConsolidated()
        CType(Me.BalanceSheetBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsBalanceSheetConsolidated, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rvConsolidated
        '
        Me.rvConsolidated.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource15.Name = "dsTrialBalanceConsolidated_BalanceSheet"
        ReportDataSource15.Value = Me.BalanceSheetBindingSource
        Me.rvConsolidated.LocalReport.DataSources.Add(ReportDataSource15)
        Me.rvConsolidated.LocalReport.ReportEmbeddedResource = "PririBex.rptBalanceSheetConsolidated.rdlc"
        Me.rvConsolidated.Location = New System.Drawing.Point(0, 0)
        Me.rvConsolidated.Name = "rvConsolidated"
        Me.rvConsolidated.ServerReport.BearerToken = Nothing
        Me.rvConsolidated.Size = New System.Drawing.Size(1020, 601)
        Me.rvConsolidated.TabIndex = 0
        '
        'BalanceSheetBindingSource
        '
        Me.BalanceSheetBindingSource.DataMember = "BalanceSheet"
        Me.BalanceSheetBindingSource.DataSource = Me.dsBalanceSheetConsolidated
        '
        'dsBalanceSheetConsolidated
        '
        Me.dsBalanceSheetConsolidated.DataSetName = "dsBalanceSheetConsolidated"
        Me.dsBalanceSheetConsolidated.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'rptBalanceSheetConsolidated
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1020, 601)
        Me.Controls.Add(Me.rvConsolidated)
        Me.Name = "rptBalanceSheetConsolidated"
        Me.Text = "Balance Sheet"
        CType(Me.BalanceSheetBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsBalanceSheetConsolidated, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents rvConsolidated As Microsoft.Reporting.WinForms.ReportViewer
    Public WithEvents dsBalanceSheetConsolidated As PririBex.dsBalanceSheetConsolidated
    Friend WithEvents BalanceSheetBindingSource As System.Windows.Forms.BindingSource
End Class
