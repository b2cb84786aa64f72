' Builds a period trial balance per level 4 account for a date range and project filter, and shows
' it in a report viewer. On load, the range defaults to the first of the current month through
' today. A refresh fills myDataSet through FillReport and sums only the ending debit and credit
' columns for the totals label. FillReport is public and returns the dataset, so a caller can pass
' its own dates and project id.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Trial balance for a period: for each level 4 account the balance before the period, the period's
''' receipts (OR), disbursements (CV, CD) and other journal entries, and the ending balance, all from the
''' posted entries.
''' </summary>
Public Class frmReportTrialBalanceMonthlyDetailed

    Public myDataSet As New dsTrialBalanceDetailed

    Private Sub frmReportTrialBalanceMonthlyDetailed_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ReportFillCombo(ComboBoxFilter, ReportSqlProjects)
        ' The start is the first day of the current month, so the default range is the month to
        ' date.
        DateTimePickerFrom.Value = New Date(Today.Year, Today.Month, 1)
        DateTimePickerTo.Value = Today
    End Sub

    Public Function FillReport(ByVal date_from As Date, ByVal date_to As Date, ByVal idproject As String) As dsTrialBalanceDetailed
        myDataSet.TrialBalance.Clear()
        ' The inner query sums each account once. beg is the net debit before date_from, and
        ' endbal is the net of everything up to date_to, so endbal equals beg plus the period's
        ' movements. Period entries are split by document type. IFNULL sends entries with no
        ' document type to the JV columns instead of dropping them. The outer query splits each
        ' signed balance by sign. For example, a beg of -200 gives debit_beg 0 and credit_beg 200.
        ' Unlike the daily report, there is no HAVING clause, so accounts whose figures are all
        ' zero keep their row.
        ReportFill(myDataSet.TrialBalance,
            "SELECT x.idgl4, x.gl4_code, x.gl4_name, x.debit," &
            " IF(x.beg > 0, x.beg, 0) AS debit_beg, IF(x.beg < 0, -x.beg, 0) AS credit_beg," &
            " x.debit_or, x.credit_or, x.debit_cv, x.credit_cv, x.debit_jv, x.credit_jv," &
            " IF(x.endbal > 0, x.endbal, 0) AS debit_end, IF(x.endbal < 0, -x.endbal, 0) AS credit_end FROM (" &
            "SELECT g.idgl4, g.gl4_code, g.gl4_name, g.debit," &
            " SUM(IF(t.doc_date < @date_from, td.debit - td.credit, 0)) AS beg," &
            " SUM(IF(t.doc_date >= @date_from AND dt.doc_type = 'OR', td.debit, 0)) AS debit_or," &
            " SUM(IF(t.doc_date >= @date_from AND dt.doc_type = 'OR', td.credit, 0)) AS credit_or," &
            " SUM(IF(t.doc_date >= @date_from AND dt.doc_type IN ('CV', 'CD'), td.debit, 0)) AS debit_cv," &
            " SUM(IF(t.doc_date >= @date_from AND dt.doc_type IN ('CV', 'CD'), td.credit, 0)) AS credit_cv," &
            " SUM(IF(t.doc_date >= @date_from AND IFNULL(dt.doc_type, '') NOT IN ('OR', 'CV', 'CD'), td.debit, 0)) AS debit_jv," &
            " SUM(IF(t.doc_date >= @date_from AND IFNULL(dt.doc_type, '') NOT IN ('OR', 'CV', 'CD'), td.credit, 0)) AS credit_jv," &
            " SUM(td.debit - td.credit) AS endbal" &
            ReportGLJoin & " WHERE " & ReportLedgerPosted & " AND t.doc_date <= @date_to" &
            " GROUP BY g.idgl4) x ORDER BY x.gl4_code",
            "@date_from", date_from.Date, "@date_to", date_to.Date, "@idproject", idproject)
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerFrom.Value, DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter))
            ' Only the ending balances are totalled. The beginning and period columns are not
            ' summed here.
            Dim total_debit As Decimal = ReportSum(myDataSet.TrialBalance, "debit_end")
            Dim total_credit As Decimal = ReportSum(myDataSet.TrialBalance, "credit_end")
            LabelTotals.Text = "Ending Debit: " & Format(total_debit, "#,##0.00") & "   Ending Credit: " & Format(total_credit, "#,##0.00")
            ' Unlike the daily report, no totals are passed to the report. It receives only the
            ' title and the date range text.
            ReportShow(ReportViewer1, "PririBex.ReportTrialBalanceDetailed.rdlc", Me.Text, "dsTrialBalanceDetailed_TrialBalance", myDataSet.TrialBalance,
                "ReportTitle", Me.Text, "DateRange", Format(DateTimePickerFrom.Value, "MMMM dd, yyyy") & " - " & Format(DateTimePickerTo.Value, "MMMM dd, yyyy"))
        Catch ex As Exception
            ' On any error the message is shown and the report is not redrawn.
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
