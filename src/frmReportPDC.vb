Imports Microsoft.Reporting.WinForms
Imports MySql.Data.MySqlClient

''' <summary>
''' The post-dated checks of Batch PDC Payment (client, loan, bank, check, amount and its
''' principal/interest/service fee split).
''' </summary>
Public Class frmReportPDC
    Private pdsPDC As DataSet
    Private myDataSetProcessed As New dsPDC

    ''' <summary>
    ''' The post-dated checks as Batch PDC Payment lists them.
    ''' </summary>
    WriteOnly Property dsPDC_pass() As DataSet
        Set(ByVal value As DataSet)
            pdsPDC = value
        End Set
    End Property

    Private Sub RefreshReport()
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            myDataSetProcessed.PDC.Clear()
            ' The columns the batch screen and the report share are copied by name.
            If pdsPDC IsNot Nothing AndAlso pdsPDC.Tables.Count > 0 Then
                Dim listed_as As New Dictionary(Of String, String) From {{"client_name", "account_name"}, {"loan_type", "gl4_name"}, {"loan_reference", "doc_num"}, {"bank", "bankname"}}
                For Each r As DataRow In pdsPDC.Tables(0).Rows
                    If r.RowState = DataRowState.Deleted Then Continue For
                    Dim nr As DataRow = myDataSetProcessed.PDC.NewRow
                    For Each c As DataColumn In myDataSetProcessed.PDC.Columns
                        ' Four columns the batch listing names otherwise.
                        Dim name As String = If(listed_as.ContainsKey(c.ColumnName), listed_as(c.ColumnName), c.ColumnName)
                        If pdsPDC.Tables(0).Columns.Contains(name) AndAlso Not IsDBNull(r(name)) Then nr(c.ColumnName) = r(name)
                    Next
                    myDataSetProcessed.PDC.Rows.Add(nr)
                Next
            End If

            Dim params As New List(Of ReportParameter)
            params.Add(New ReportParameter("CompanyName", gsProjectName))
            Dim sources As New List(Of ReportDataSource)
            sources.Add(New ReportDataSource("dsPDC_PDC", myDataSetProcessed.PDC))
            ShowReport(params, sources)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub ButtonRefresh_Click(sender As Object, e As EventArgs) Handles ButtonRefresh.Click
        Call RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(sender As Object, e As EventArgs) Handles ButtonPrint.Click
        ' This prints whatever the viewer last rendered.
        Me.ReportViewer1.PrintDialog()
    End Sub

    ' The caller keeps the form and shows it again for another selection, so the report is built
    ' each time it becomes visible.
    Private Sub frmReportPDC_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then Call RefreshReport()
    End Sub

    Private Sub ShowReport(ByVal params As List(Of ReportParameter), ByVal sources As List(Of ReportDataSource))
        ReportViewer1.Reset()
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportPDC.rdlc"
        ReportViewer1.LocalReport.DisplayName = "PDC Report"
        Me.ReportViewer1.LocalReport.SetParameters(params)
        For Each rds As ReportDataSource In sources
            ReportViewer1.LocalReport.DataSources.Add(rds)
        Next
        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        Me.ReportViewer1.ZoomMode = ZoomMode.Percent
        ReportViewer1.RefreshReport()
    End Sub
End Class
