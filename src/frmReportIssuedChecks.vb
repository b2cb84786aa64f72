' FillReport lists the checks dated in the range, joined to their check number, transaction and
' document number, into myDataSet.IssuedChecks, which it clears first. RefreshReport then totals
' the uncancelled rows and passes the table, title, date range and total to the report viewer.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Issued check numbers: the checks written in the period (check_out with its check number and
''' the disbursement document), cancelled ones marked, with the total of the checks not cancelled.
''' </summary>
Public Class frmReportIssuedChecks

    Public ReportMode As String = ""
    Public ReportCaption As String = ""
    Public myDataSet As New dsIssuedChecks

    Private Sub frmReportIssuedChecks_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If ReportCaption <> "" Then Me.Text = ReportCaption
        LabelTitle.Text = Me.Text
        ReportFillCombo(ComboBoxFilter, ReportSqlProjects)
        ' Defaults to the current month, from its first day through today.
        DateTimePickerFrom.Value = New Date(Today.Year, Today.Month, 1)
        DateTimePickerTo.Value = Today
    End Sub

    Public Function FillReport(ByVal date_from As Date, ByVal date_to As Date, ByVal idproject As String) As dsIssuedChecks
        myDataSet.IssuedChecks.Clear()
        ' The LEFT JOINs keep a check even without a matching number, transaction or document row.
        ' A check counts as cancelled if its own flag or its transaction's flag is 1, and IFNULL
        ' makes a missing transaction count as not cancelled. An idproject of '0' lists all
        ' projects. Any other id drops checks with no check_num row.
        ReportFill(myDataSet.IssuedChecks,
            "SELECT DATE_FORMAT(co.check_date, '%Y-%m-%d') AS check_date, cn.check_num AS check_number, d.doc_num, co.payee," &
            " co.check_amount, IF(co.cancelled = 1 OR IFNULL(t.cancelled, 0) = 1, 'CANCELLED', '') AS cancelled" &
            " FROM check_out co LEFT JOIN check_num cn ON co.idcheck_num=cn.idcheck_num LEFT JOIN tran t ON co.idtran=t.idtran" &
            " LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num" &
            " WHERE co.check_date BETWEEN @date_from AND @date_to AND (@idproject='0' OR cn.idproject=@idproject)" &
            " ORDER BY cn.check_num",
            "@date_from", date_from.Date, "@date_to", date_to.Date, "@idproject", idproject)
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerFrom.Value, DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter))
            ' The filter keeps rows whose cancelled text is empty, which the query sets only when
            ' neither flag is 1.
            Dim total As Decimal = ReportSum(myDataSet.IssuedChecks, "check_amount", "cancelled = ''")
            ' The count includes cancelled checks, while the total leaves them out.
            LabelTotals.Text = "Checks: " & myDataSet.IssuedChecks.Rows.Count & "   Total (not cancelled): " & Format(total, "#,##0.00")
            ReportShow(ReportViewer1, "PririBex.ReportIssuedChecks.rdlc", Me.Text, "dsIssuedChecks_IssuedChecks", myDataSet.IssuedChecks,
                "ReportTitle", Me.Text, "DateRange", Format(DateTimePickerFrom.Value, "MMMM dd, yyyy") & " - " & Format(DateTimePickerTo.Value, "MMMM dd, yyyy"),
                "TotalAmount", total.ToString)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRefresh.Click
        RefreshReport()
    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonPrint.Click
        ReportViewer1.PrintDialog()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
