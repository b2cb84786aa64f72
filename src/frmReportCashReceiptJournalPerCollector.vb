' Lists, for a period, each collector's official receipt numbers and the sum of their posted debit
' lines. Load fills the collector and project filters and sets both dates to today. RefreshReport
' calls FillReport, sums Collection_Amount over the returned rows, and passes both the table and
' that total to the viewer.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Cash receipt journal per collector: for the period, each collector's official receipt numbers
''' and the amount collected (the receipts' posted debits).
''' </summary>
Public Class frmReportCashReceiptJournalPerCollector

    Public myDataSet As New dsCollectionPerCollector

    Private Sub frmReportCashReceiptJournalPerCollector_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ReportFillCombo(ComboBoxFilter, ReportSqlCollectors)
        ReportFillCombo(ComboBoxFilter2, ReportSqlProjects)
        DateTimePickerFrom.Value = Today
        DateTimePickerTo.Value = Today
    End Sub

    Public Function FillReport(ByVal date_from As Date, ByVal date_to As Date, ByVal idcollector As String, ByVal idproject As String) As dsCollectionPerCollector
        myDataSet.Collection.Clear()
        ' Rows are grouped by tc.idcollector, so transactions with no tran_collector row fall in
        ' one group whose null name IFNULL shows as (No Collector). DISTINCT lists each receipt
        ' once while the amount adds every debit line: receipt 101 with lines of 500 and 200, plus
        ' receipt 102 with 300, gives "101, 102" and 1,000.
        ReportFill(myDataSet.Collection,
            "SELECT IFNULL(CONCAT(co.firstname, ' ', co.surname), '(No Collector)') AS CollectorName," &
            " GROUP_CONCAT(DISTINCT d.doc_num ORDER BY d.doc_num SEPARATOR ', ') AS ORnumbers, SUM(td.debit) AS Collection_Amount" &
            ReportGLJoin & " LEFT JOIN tran_collector tc ON tc.idtran=t.idtran LEFT JOIN collector co ON tc.idcollector=co.idcollector" &
            " WHERE " & ReportPosted & " AND dt.doc_type = 'OR' AND t.doc_date BETWEEN @date_from AND @date_to" &
            " AND (@idcollector='0' OR tc.idcollector=@idcollector) GROUP BY tc.idcollector ORDER BY CollectorName",
            "@date_from", date_from.Date, "@date_to", date_to.Date, "@idcollector", idcollector, "@idproject", idproject)
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerFrom.Value, DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter), ReportComboValue(ComboBoxFilter2))
            Dim total As Decimal = ReportSum(myDataSet.Collection, "Collection_Amount")
            ' The label shows the total formatted, while the TotalCollection parameter receives
            ' total.ToString without formatting.
            LabelTotals.Text = "Total Collection: " & Format(total, "#,##0.00")
            ReportShow(ReportViewer1, "PririBex.ReportCollectionPerCollector.rdlc", Me.Text, "dsCollectionPerCollector_Collection", myDataSet.Collection,
                "ReportTitle", Me.Text, "DateRange", Format(DateTimePickerFrom.Value, "MMMM dd, yyyy") & " - " & Format(DateTimePickerTo.Value, "MMMM dd, yyyy"),
                "TotalCollection", total.ToString)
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
        ' Prints the report as last rendered, so changed dates or filters need a Refresh first.
        ReportViewer1.PrintDialog()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
