' Shows one petty cash replenishment as two tables: the vouchers it covers and the per-account
' totals of their lines. The replenishment comes either from a caller through
' idtran_replenishment_pass or from the filter combo. Both paths store it in
' pidtran_replenishment, then RefreshReport runs the two queries and ShowReport binds their
' results to the viewer. The report is rebuilt whenever the form becomes visible, when Refresh is
' clicked and on each new combo choice.
Imports Microsoft.Reporting.WinForms
Imports MySql.Data.MySqlClient

''' <summary>
''' The petty cash fund summary of one replenishment: the petty cash vouchers it replenishes
''' (number, date, amount) and their lines totalled per account.
''' </summary>
Public Class frmReportPCFSummary
    ''' <summary>
    ''' The replenishment transaction id that both queries filter on. It keeps its value until the
    ''' next pass or combo choice.
    ''' </summary>
    Private pidtran_replenishment As String = ""

    WriteOnly Property idtran_replenishment_pass()
        Set(ByVal value)
            ' Concatenating with "" turns the untyped value into a string before it is stored.
            pidtran_replenishment = value & ""
        End Set
    End Property

    Private Sub RefreshReport()
        Dim mycmd As New MySqlCommand
        Dim myAdapter As New MySqlDataAdapter
        Dim dtDocs As New DataTable("Vouchers")
        Dim dtSummary As New DataTable("Summary")
        Try
            Cursor = Cursors.WaitCursor
            Application.DoEvents()

            mycmd.Connection = myConn
            ' Each pettycash row of the replenishment is one voucher, and the sum of its
            ' transaction's debits is that voucher's amount.
            mycmd.CommandText = "SELECT d.doc_num, DATE_FORMAT(t.doc_date,'%m-%d-%Y') AS doc_date, SUM(td.debit) AS total_amount " & _
                "FROM pettycash p LEFT JOIN tran t ON p.idtran_pettycash=t.idtran LEFT JOIN trandet td ON t.idtran=td.idtran " & _
                "LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num WHERE p.idtran=@idtran GROUP BY p.idpettycash ORDER BY d.doc_num"
            mycmd.Parameters.AddWithValue("@idtran", pidtran_replenishment)
            myAdapter.SelectCommand = mycmd
            myAdapter.Fill(dtDocs)

            ' Only CommandText changes; the command keeps its @idtran parameter, so the second
            ' Fill uses the same replenishment. The lines of all the vouchers are grouped per
            ' account, so two lines of 150 and 250 on one account give one row with a debit of
            ' 400.
            mycmd.CommandText = "SELECT g.gl4_code, g.gl4_name, SUM(td.debit) AS debit, SUM(td.credit) AS credit " & _
                "FROM pettycash p JOIN trandet td ON p.idtran_pettycash=td.idtran LEFT JOIN gl4 g ON td.idgl4=g.idgl4 " & _
                "WHERE p.idtran=@idtran GROUP BY td.idgl4 ORDER BY g.gl4_code"
            myAdapter.Fill(dtSummary)

            Dim params As New List(Of ReportParameter)
            params.Add(New ReportParameter("CompanyName", gsProjectName))
            Dim sources As New List(Of ReportDataSource)
            ' These names have to match the datasets in the report definition.
            sources.Add(New ReportDataSource("Vouchers", dtDocs))
            sources.Add(New ReportDataSource("Summary", dtSummary))
            ShowReport(params, sources)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ' Opened from the menu, no replenishment is passed: the user chooses one of the disbursements
    ' that replenish petty cash vouchers.
    Private Sub frmReportPCFSummary_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' DISTINCT lists each replenishment once even when it covers several vouchers, and the
        ' newest appear first.
        ReportFillCombo(ComboBoxFilter, "SELECT DISTINCT p.idtran AS id, CONCAT(d.doc_num, '  ', DATE_FORMAT(t.doc_date, '%m-%d-%Y')) AS name" &
            " FROM pettycash p JOIN tran t ON p.idtran=t.idtran LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num ORDER BY t.doc_date DESC, d.doc_num")
    End Sub

    Private Sub ComboBoxFilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxFilter.SelectedIndexChanged
        ' "0" means nothing is chosen, and the report is left as it was.
        If ReportComboValue(ComboBoxFilter) = "0" Then Exit Sub
        pidtran_replenishment = ReportComboValue(ComboBoxFilter)
        Call RefreshReport()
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
    Private Sub frmReportPCFSummary_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then Call RefreshReport()
    End Sub

    Private Sub ShowReport(ByVal params As List(Of ReportParameter), ByVal sources As List(Of ReportDataSource))
        ' Reset clears the previous definition. The parameters are set only after the embedded
        ' resource is chosen, because LocalReport checks them against that definition.
        ReportViewer1.Reset()
        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.ReportEmbeddedResource = "PririBex.ReportPCFSummary.rdlc"
        ReportViewer1.LocalReport.DisplayName = "PCF Summary"
        Me.ReportViewer1.LocalReport.SetParameters(params)
        For Each rds As ReportDataSource In sources
            ReportViewer1.LocalReport.DataSources.Add(rds)
        Next
        Me.ReportViewer1.SetDisplayMode(DisplayMode.PrintLayout)
        Me.ReportViewer1.ZoomMode = ZoomMode.Percent
        ReportViewer1.RefreshReport()
    End Sub
End Class
