' Lists the checks issued on one of our bank accounts, with their statement amounts, and shows
' them in a ReportViewer. The caller sets the bank id and name through the write-only properties
' and shows the form. Each time the form becomes visible, RefreshReport reads the checks into
' myDataSetProcessed and hands the parameters and data to ShowReport, which loads the embedded
' report and renders it.
Imports Microsoft.Reporting.WinForms
Imports MySql.Data.MySqlClient

''' <summary>
''' The book/bank reconciliation of one of our banks: its issued checks (check number, date,
''' payee, voucher, amount, the amount and page in the bank statement, difference, cancelled).
''' </summary>
Public Class frmReportBankRecon
    Private pidbank As String = ""
    Private pbankname As String = ""
    Private myDataSetProcessed As New dsBankRecon

    WriteOnly Property idbank_pass()
        Set(ByVal value)
            ' Appending "" turns Nothing into an empty string, so the field stays text.
            pidbank = value & ""
        End Set
    End Property

    WriteOnly Property bankname_pass()
        Set(ByVal value)
            pbankname = value & ""
        End Set
    End Property

    Private Sub RefreshReport()
        Dim mycmd As New MySqlCommand
        Dim myAdapter As New MySqlDataAdapter
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' The typed table lives as long as the form, so it is cleared before each fill to keep
            ' out the previous bank's checks.
            myDataSetProcessed.BankRecon.Clear()

            mycmd.Connection = myConn
            ' LEFT JOINs keep checks with no linked transaction or voucher number, with blanks in
            ' those columns; ProjectID and the bank id together limit the list.
            mycmd.CommandText = "SELECT c.check_num AS check_number, co.check_amount, DATE_FORMAT(co.check_date,'%m-%d-%Y') AS check_date, " & _
                "co.page_number, co.bank_amount, co.difference, IF(t.cancelled=1,'CANCELLED','') AS cancelled, co.payee, d.doc_num " & _
                "FROM check_num c JOIN check_out co ON c.idcheck_num=co.idcheck_num " & _
                "LEFT JOIN tran t ON co.idtran=t.idtran LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num " & _
                "WHERE c.idproject=@idproject AND c.idbank_our=@idbank_our ORDER BY c.check_num"
            mycmd.Parameters.AddWithValue("@idproject", ProjectID)
            mycmd.Parameters.AddWithValue("@idbank_our", pidbank)
            myAdapter.SelectCommand = mycmd
            myAdapter.Fill(myDataSetProcessed.BankRecon)

            Dim params As New List(Of ReportParameter)
            params.Add(New ReportParameter("CompanyName", gsProjectName))
            params.Add(New ReportParameter("BankName", pbankname))
            Dim sources As New List(Of ReportDataSource)
            ' This name must match the dataset name inside the report file.
            sources.Add(New ReportDataSource("dsBankRecon_BankRecon", myDataSetProcessed.BankRecon))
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
    Private Sub frmReportBankRecon_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then Call RefreshReport()
    End Sub

    Private Sub ShowReport(ByVal params As List(Of ReportParameter), ByVal sources As List(Of ReportDataSource))
        ' Reset clears the previous definition and its parameters. The embedded resource is set
        ' before SetParameters because parameters are checked against the loaded report, and
        ' undeclared names throw.
        ReportViewer1.Reset()
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportBankRecon.rdlc"
        ReportViewer1.LocalReport.DisplayName = "Book/Bank Reconciliation"
        Me.ReportViewer1.LocalReport.SetParameters(params)
        For Each rds As ReportDataSource In sources
            ReportViewer1.LocalReport.DataSources.Add(rds)
        Next
        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        Me.ReportViewer1.ZoomMode = ZoomMode.Percent
        ReportViewer1.RefreshReport()
    End Sub
End Class
