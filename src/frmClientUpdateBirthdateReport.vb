' Renders a report of client codes from a dsCodeName dataset the caller supplies through the
' write-only property before the form is shown. RefreshReport rebuilds the viewer from scratch
' each time the form appears or Refresh is clicked. Print opens the viewer's print dialog on the
' current render.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Prints the client codes of a Client Birthday Update file that were not found (dsCodeName,
''' handed over by frmClientUpdateBirthday).
''' </summary>
Public Class frmClientUpdateBirthdateReport
    ''' <summary>
    ''' Stays Nothing until the caller sets it. RefreshReport then swaps in an empty dataset, so the
    ''' report renders with no rows.
    ''' </summary>
    Private pdsCodeName As dsCodeName = Nothing

    WriteOnly Property dsCodeName_pass() As dsCodeName
        Set(ByVal value As dsCodeName)
            pdsCodeName = value
        End Set
    End Property

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub RefreshReport()
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Reset drops the previous definition and sources, so repeated refreshes do not stack
            ' data sources.
            ReportViewer1.Reset()
            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DisplayName = "Client Codes Not Found"
            ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportCodeName.rdlc"

            ReportViewer1.LocalReport.SetParameters(New ReportParameter() {New ReportParameter("CompanyName", gsCompanyName)})

            Dim datasource As New ReportDataSource
            ' Must match the dataset name inside the embedded report, or rendering fails.
            datasource.Name = "dsCodeName_CodeName"
            If pdsCodeName Is Nothing Then pdsCodeName = New dsCodeName
            datasource.Value = pdsCodeName.Tables(0)
            ReportViewer1.LocalReport.DataSources.Add(datasource)

            ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
            ReportViewer1.ZoomMode = ZoomMode.PageWidth
            ReportViewer1.RefreshReport()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Restores the cursor even when the message box above has shown an error.
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub frmClientUpdateBirthdateReport_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        RefreshReport()
    End Sub

    Private Sub ButtonRefresh_Click(sender As Object, e As EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(sender As Object, e As EventArgs) Handles ButtonPrint.Click
        ReportViewer1.PrintDialog()
    End Sub

End Class
