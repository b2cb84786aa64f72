' On load, the cheque report viewer is prepared in order: its data sources are cleared,
' credentials are built, server and catalog parameters are passed, and external images are enabled
' before the report renders.
Imports System.Drawing.Imaging
Imports Microsoft.Reporting.WinForms

Public Class rptPrintBankCheque
    Private Sub rptPrintBankCheque_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim properties As CustomReportCredentials.Properties
        properties = New CustomReportCredentials.Properties
        properties.username = "<db-user>"
        properties.pwd = "<db-password>"

        rvChecking.LocalReport.DataSources.Clear()

        reportCredential = New CustomReportCredentials(properties.username, properties.pwd)
        ' These parameters are set before RefreshReport so that the render picks up these values.
        rvChecking.LocalReport.SetParameters(New ReportParameter("dbserver", server))
        rvChecking.LocalReport.SetParameters(New ReportParameter("catalog", db))

        Me.rvChecking.LocalReport.EnableExternalImages = True
        rvChecking.RefreshReport()
    End Sub
End Class
