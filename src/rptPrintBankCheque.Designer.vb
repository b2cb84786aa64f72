<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptPrintBankCheque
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
        Dim ReportDataSource64 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.rvChecking = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.dsReport = New PririBex.dsReport()
        Me.dsReportTableAdapter = New PririBex.dsReportTableAdapters.print_checkTableAdapter()
        CType(Me.dsReport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rvChecking
        '
        Me.rvChecking.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource64.Name = "dsReport_print_check"
        ReportDataSource64.Value = Me.dsReport
        Me.rvChecking.LocalReport.DataSources.Add(ReportDataSource64)
        Me.rvChecking.LocalReport.ReportEmbeddedResource = "PririBex.rptPrintBankCheque.rdlc"
        Me.rvChecking.Location = New System.Drawing.Point(0, 0)
        Me.rvChecking.Name = "rvChecking"
        Me.rvChecking.ServerReport.BearerToken = Nothing
        Me.rvChecking.Size = New System.Drawing.Size(1020, 601)
        Me.rvChecking.TabIndex = 0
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
        'rptPrintBankCheque
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1020, 601)
        Me.Controls.Add(Me.rvChecking)
        Me.Name = "rptPrintBankCheque"
        Me.Text = "Bank Cheque"
        CType(Me.dsReport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents rvChecking As Microsoft.Reporting.WinForms.ReportViewer
    Public WithEvents dsReport As PririBex.dsReport
    Public WithEvents dsReportTableAdapter As PririBex.dsReportTableAdapters.print_checkTableAdapter
End Class
