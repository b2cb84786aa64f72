<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptGLEntry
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
        Dim ReportDataSource22 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.rv = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.dsReport = New PririBex.dsReport()
        Me.dsReportTableAdapter = New PririBex.dsReportTableAdapters.report_gl_entryTableAdapter()
        CType(Me.dsReport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rv
        '
        Me.rv.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource22.Name = "dsReport"
        ReportDataSource22.Value = Me.dsReport
        Me.rv.LocalReport.DataSources.Add(ReportDataSource22)
        Me.rv.LocalReport.ReportEmbeddedResource = "PririBex.rptGLEntry.rdlc"
        Me.rv.Location = New System.Drawing.Point(0, 0)
        Me.rv.Name = "rv"
        Me.rv.ServerReport.BearerToken = Nothing
        Me.rv.Size = New System.Drawing.Size(1020, 601)
        Me.rv.TabIndex = 0
        '
        'dsReport
        '
        Me.dsReport.DataSetName = "dsReport"
        Me.dsReport.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'dsReportTableAdapter
        '
        Me.dsReportTableAdapter.ClearBeforeFill = True
        '
        'rptGLEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1020, 601)
        Me.Controls.Add(Me.rv)
        Me.Name = "rptGLEntry"
        Me.Text = "GL Entry Report"
        CType(Me.dsReport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents rv As Microsoft.Reporting.WinForms.ReportViewer
    Public WithEvents dsReport As PririBex.dsReport
    Public WithEvents dsReportTableAdapter As PririBex.dsReportTableAdapters.report_gl_entryTableAdapter
End Class
