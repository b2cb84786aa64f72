' Load fills two filter combos, loan types first and then projects, and defaults both pickers to
' today. RefreshReport passes the pickers and both combo values to FillReport. FillReport refills
' DailyLoanReport with one row per loan per document and then computes each row's ending balance
' in code. The totals label and the report both read that table, so FillReport must finish first.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Daily loan report: for each posted document of the period on a loan (lines linked through
''' trandet_loan), the principal paid (credits less debits on the loan's account), interest paid
''' (credits on interest accounts), penalty paid (credits on fines accounts), other credits, and
''' the loan balance before and after the document.
''' </summary>
Public Class frmReportDailyLoanReport

    Public ReportMode As String = ""
    Public ReportCaption As String = ""
    Public myDataSet As New dsDailyLoanReport

    Private Sub frmReportDailyLoanReport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If ReportCaption <> "" Then Me.Text = ReportCaption
        LabelTitle.Text = Me.Text
        ReportFillCombo(ComboBoxFilter, ReportSqlLoanTypes)
        ReportFillCombo(ComboBoxFilter2, ReportSqlProjects)
        DateTimePickerFrom.Value = Today
        DateTimePickerTo.Value = Today
    End Sub

    ''' <summary>
    ''' An idgl4 of '0' turns the loan-type filter off; any other value keeps only the loans whose
    ''' account equals it.
    ''' </summary>
    Public Function FillReport(ByVal date_from As Date, ByVal date_to As Date, ByVal idgl4 As String, ByVal idproject As String) As dsDailyLoanReport
        myDataSet.DailyLoanReport.Clear()
        ' Grouping by loan and transaction gives one row per loan per document. A credit line on
        ' another account goes to one bucket only: interest first, then fines, then others, and
        ' <=> makes a NULL interest or fines account match nothing. For example, crediting the
        ' loan 1,000, interest 200 and fines 50 gives 1,000, 200 and 50, while debits on other
        ' accounts are counted nowhere. beg_bal nets the loan account over posted, uncancelled
        ' documents strictly before this one, ordering same-day documents by idtran.
        ReportFill(myDataSet.DailyLoanReport,
            "SELECT c.client_code, c.account_name, ld.doc_num AS loan_reference, lg.gl4_name AS loan_type, IF(l.closed = 1, 'CLOSED', '') AS closed_loan," &
            " l.loan_amount, DATE_FORMAT(l.date_granted, '%Y-%m-%d') AS date_granted, DATE_FORMAT(l.maturity, '%Y-%m-%d') AS maturity," &
            " DATE_FORMAT(t.doc_date, '%Y-%m-%d') AS due_dates, mp.modepayment AS mode_pay, l.amortization AS principal_amort, 0 AS interest_amort, 0 AS penalty_due," &
            " d.doc_num," &
            " SUM(IF(td.idgl4 = l.idgl4, td.credit - td.debit, 0)) AS principal_pay," &
            " SUM(IF(td.idgl4 <> l.idgl4 AND (td.idgl4 <=> lg.interest OR td.idgl4 <=> lg.interest_dim), td.credit, 0)) AS interest_pay," &
            " SUM(IF(td.idgl4 <> l.idgl4 AND NOT (td.idgl4 <=> lg.interest OR td.idgl4 <=> lg.interest_dim) AND td.idgl4 <=> lg.fines, td.credit, 0)) AS penalty_pay," &
            " SUM(IF(td.idgl4 <> l.idgl4 AND NOT (td.idgl4 <=> lg.interest OR td.idgl4 <=> lg.interest_dim OR td.idgl4 <=> lg.fines), td.credit, 0)) AS others_pay," &
            " (SELECT IFNULL(SUM(td3.debit - td3.credit), 0) FROM trandet td3 JOIN trandet_loan tl3 ON td3.idtrandet=tl3.idtrandet" &
            " JOIN tran t3 ON td3.idtran=t3.idtran WHERE tl3.idloan=l.idloan AND td3.idgl4=l.idgl4 AND t3.posted='1' AND t3.cancelled='0'" &
            " AND (t3.doc_date < t.doc_date OR (t3.doc_date = t.doc_date AND t3.idtran < t.idtran))) AS beg_bal" &
            " FROM trandet td JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet JOIN loan l ON tl.idloan=l.idloan" &
            " JOIN tran t ON td.idtran=t.idtran LEFT JOIN doc_num d ON t.iddoc_num=d.iddoc_num LEFT JOIN gl4 g ON td.idgl4=g.idgl4" &
            " LEFT JOIN gl4 lg ON l.idgl4=lg.idgl4 LEFT JOIN client c ON l.idclient=c.idclient LEFT JOIN doc_num ld ON l.iddoc_num=ld.iddoc_num" &
            " LEFT JOIN modepayment mp ON l.idmodepayment=mp.idmodepayment" &
            " WHERE " & ReportPosted & " AND t.doc_date BETWEEN @date_from AND @date_to AND (@idgl4='0' OR l.idgl4=@idgl4)" &
            " GROUP BY l.idloan, t.idtran ORDER BY t.doc_date, d.doc_num",
            "@date_from", date_from.Date, "@date_to", date_to.Date, "@idgl4", idgl4, "@idproject", idproject)
        ' A beginning balance of 10,000 and a principal payment of 1,000 give 9,000, and IFNULL
        ' keeps beg_bal from being NULL.
        For Each r As dsDailyLoanReport.DailyLoanReportRow In myDataSet.DailyLoanReport.Rows
            r.ending_bal = r.beg_bal - r.principal_pay
        Next
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerFrom.Value, DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter), ReportComboValue(ComboBoxFilter2))
            ' These are sums over the period's rows, and penalty and others are summed inline for
            ' the label.
            Dim principal As Decimal = ReportSum(myDataSet.DailyLoanReport, "principal_pay")
            Dim interest As Decimal = ReportSum(myDataSet.DailyLoanReport, "interest_pay")
            LabelTotals.Text = "Principal: " & Format(principal, "#,##0.00") & "   Interest: " & Format(interest, "#,##0.00") &
                "   Penalty: " & Format(ReportSum(myDataSet.DailyLoanReport, "penalty_pay"), "#,##0.00") & "   Others: " & Format(ReportSum(myDataSet.DailyLoanReport, "others_pay"), "#,##0.00")
            ' Only the table and the title and date-range parameters go to the report; the label
            ' totals are not passed.
            ReportShow(ReportViewer1, "PririBex.ReportDailyLoanReport.rdlc", Me.Text, "dsDailyLoanReport_DailyLoanReport", myDataSet.DailyLoanReport,
                "ReportTitle", Me.Text, "DateRange", Format(DateTimePickerFrom.Value, "MMMM dd, yyyy") & " - " & Format(DateTimePickerTo.Value, "MMMM dd, yyyy"))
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
