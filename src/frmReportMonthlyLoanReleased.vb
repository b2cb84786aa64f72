' Lists loans for a period chosen by ReportMode and by the loan type and project filters, with
' each loan's balance, its payments in the period and its months without movement, plus a total of
' loan amounts per account. FillReport runs one query whose correlated subqueries compute the
' per-loan figures. It then copies each result row into the typed MonthlyLoanReleased table and
' accumulates LoanSummary as it goes. RefreshReport calls FillReport with the picked period and
' filters, totals amount and balance for the label and hands both tables to the viewer. Both
' tables are cleared at the start of each fill, so the viewer never mixes two runs.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Loans of a period from the loan file and their posted entries: balance as of the period end
''' (loan account debits less credits), the period's payments (deduction) and the months since the
''' loan's last posted entry (no_movement). ReportMode picks the loans:
''' "" loans granted in the period; "Monthly Matured" maturing in the period; "All Matured" matured
''' by the period end with a balance; "No Movement" with a balance and no entry in the period;
''' "No Deductions", "Under Deductions", "Over Deductions" with a balance and payments in the period
''' of nothing, less than or more than the amortization.
''' </summary>
Public Class frmReportMonthlyLoanReleased

    Public ReportMode As String = ""
    ''' <summary>
    ''' Caption set by the MDIParent1 handler for a menu item that shares a mode with another.
    ''' </summary>
    Public ReportCaption As String = ""
    Public myDataSet As New dsMonthlyLoanReleased

    Private Sub frmReportMonthlyLoanReleased_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Select Case ReportMode
            Case "Monthly Matured" : Me.Text = "Monthly Matured Loans"
            Case "All Matured" : Me.Text = "All Matured Loans"
            Case "No Movement" : Me.Text = "Loans - No Movement"
            Case "No Deductions" : Me.Text = "Loans - No Deductions"
            Case "Under Deductions" : Me.Text = "Loans - Under Deductions"
            Case "Over Deductions" : Me.Text = "Loans - Over Deductions"
        End Select
        LabelTitle.Text = Me.Text
        If ReportCaption <> "" Then Me.Text = ReportCaption
        LabelTitle.Text = Me.Text
        ReportFillCombo(ComboBoxFilter, ReportSqlLoanTypes)
        ReportFillCombo(ComboBoxFilter2, ReportSqlProjects)
        ' The period defaults to the whole current month, from day 1 to the last day that
        ' DaysInMonth gives, for example day 30 for a 30-day month.
        DateTimePickerFrom.Value = New Date(Today.Year, Today.Month, 1)
        DateTimePickerTo.Value = New Date(Today.Year, Today.Month, Date.DaysInMonth(Today.Year, Today.Month))
    End Sub

    Public Function FillReport(ByVal date_from As Date, ByVal date_to As Date, ByVal idgl4 As String, ByVal idproject As String) As dsMonthlyLoanReleased
        myDataSet.MonthlyLoanReleased.Clear()
        myDataSet.LoanSummary.Clear()
        ' This is the shared tail of the four correlated subqueries. Each of them sees only
        ' posted, uncancelled entries of this loan on the loan's own account, so balance,
        ' deduction, moved and last_date agree on which entries count.
        Dim entries As String = " FROM trandet td JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet JOIN tran t ON td.idtran=t.idtran" &
            " WHERE tl.idloan=l.idloan AND td.idgl4=l.idgl4 AND t.posted='1' AND t.cancelled='0'"
        Dim cond As String
        ' The four modes after "All Matured" take only loans granted before the period, and their
        ' HAVING tests the computed aliases. With an amortization of 1,000, period credits of 600
        ' make a loan "Under Deductions", 1,200 make it "Over Deductions" and 0 make it "No
        ' Deductions", while exactly 1,000 fits none of them. Balances of zero or less drop out of
        ' every mode except the default and "Monthly Matured".
        Select Case ReportMode
            Case "Monthly Matured" : cond = " AND l.maturity BETWEEN @date_from AND @date_to"
            Case "All Matured" : cond = " AND l.maturity <= @date_to HAVING balance > 0"
            Case "No Movement" : cond = " AND l.date_granted < @date_from HAVING balance > 0 AND moved = 0"
            Case "No Deductions" : cond = " AND l.date_granted < @date_from HAVING balance > 0 AND deduction = 0"
            Case "Under Deductions" : cond = " AND l.date_granted < @date_from HAVING balance > 0 AND deduction > 0 AND deduction < amortization"
            Case "Over Deductions" : cond = " AND l.date_granted < @date_from HAVING balance > 0 AND deduction > amortization"
            Case Else : cond = " AND l.date_granted BETWEEN @date_from AND @date_to"
        End Select
        ' Rows land in an untyped table first so that nulls, the month count and the summary can
        ' be worked out per row before the typed rows are added.
        Dim rows As New DataTable
        ReportFill(rows,
            "SELECT c.client_code AS code, c.account_name AS name, g.gl4_code, g.gl4_name, l.loan_amount," &
            " DATE_FORMAT(l.date_granted, '%Y-%m-%d') AS date_granted, DATE_FORMAT(l.maturity, '%Y-%m-%d') AS maturity, dn.doc_num," &
            " (SELECT IFNULL(SUM(td.debit - td.credit), 0)" & entries & " AND t.doc_date <= @date_to) AS balance," &
            " IFNULL(l.amortization, 0) AS amortization," &
            " (SELECT IFNULL(SUM(td.credit), 0)" & entries & " AND t.doc_date BETWEEN @date_from AND @date_to) AS deduction," &
            " (SELECT COUNT(*)" & entries & " AND t.doc_date BETWEEN @date_from AND @date_to) AS moved," &
            " (SELECT MAX(t.doc_date)" & entries & " AND t.doc_date <= @date_to) AS last_date" &
            " FROM loan l LEFT JOIN client c ON l.idclient=c.idclient LEFT JOIN gl4 g ON l.idgl4=g.idgl4" &
            " LEFT JOIN doc_num dn ON l.iddoc_num=dn.iddoc_num" &
            " WHERE l.posted='1' AND l.cancelled='0' AND (@idgl4='0' OR l.idgl4=@idgl4) AND (@idproject='0' OR l.idproject=@idproject)" &
            cond & " ORDER BY g.gl4_code, c.account_name",
            "@date_from", date_from.Date, "@date_to", date_to.Date, "@idgl4", idgl4, "@idproject", idproject)

        For Each r As DataRow In rows.Rows
            Dim n As dsMonthlyLoanReleased.MonthlyLoanReleasedRow = myDataSet.MonthlyLoanReleased.NewMonthlyLoanReleasedRow
            n.code = r("code").ToString
            n.name = r("name").ToString
            n.gl4_code = r("gl4_code").ToString
            n.gl4_name = r("gl4_name").ToString
            ' A loan with no amount counts as 0, both in its own row and in its account total.
            n.loan_amount = If(IsDBNull(r("loan_amount")), 0D, CDec(r("loan_amount")))
            n.date_granted = r("date_granted").ToString
            n.maturity = r("maturity").ToString
            n.doc_num = r("doc_num").ToString
            n.restructured = ""
            ' Balance, amortization and deduction come from IFNULL in the query, so these casts
            ' don't meet nulls.
            n.balance = CDec(r("balance"))
            n.amortization = CDec(r("amortization"))
            n.deduction = CDec(r("deduction"))
            n.no_movement = 0
            ' DateDiff by month counts the month boundaries crossed, not the days: a last entry on
            ' the 31st and a period end on the 1st of the next month give 1. A loan with no entry
            ' up to the period end keeps 0, and the cap keeps CShort from overflowing.
            If Not IsDBNull(r("last_date")) Then n.no_movement = CShort(Math.Min(DateDiff(DateInterval.Month, CDate(r("last_date")), date_to), Short.MaxValue))
            myDataSet.MonthlyLoanReleased.AddMonthlyLoanReleasedRow(n)

            ' Quotes in the code are doubled so the filter expression stays a valid string
            ' literal. Two loans on one account code for 5,000 and 3,000 yield a single summary
            ' row of 8,000.
            Dim found() As DataRow = myDataSet.LoanSummary.Select("gl4_code = '" & n.gl4_code.Replace("'", "''") & "'")
            If found.Length = 0 Then
                myDataSet.LoanSummary.AddLoanSummaryRow(n.gl4_code, n.gl4_name, n.loan_amount)
            Else
                found(0)("total_loan") = CDec(found(0)("total_loan")) + n.loan_amount
            End If
        Next
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerFrom.Value, DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter), ReportComboValue(ComboBoxFilter2))
            ' The totals are summed from the typed table after the fill, so they match the rows
            ' the report shows.
            Dim total_loan As Decimal = ReportSum(myDataSet.MonthlyLoanReleased, "loan_amount")
            Dim total_balance As Decimal = ReportSum(myDataSet.MonthlyLoanReleased, "balance")
            LabelTotals.Text = "Loans: " & myDataSet.MonthlyLoanReleased.Rows.Count & "   Amount: " & Format(total_loan, "#,##0.00") & "   Balance: " & Format(total_balance, "#,##0.00")
            ' The two data source names have to match the datasets in the report definition. The
            ' last array holds parameter names and values as pairs, in that order.
            ReportShowTables(ReportViewer1, "PririBex.ReportMonthlyLoanReleased.rdlc", Me.Text,
                New String() {"dsMonthlyLoanReleased_MonthlyLoanReleased", "dsMonthlyLoanReleased_LoanSummary"},
                New DataTable() {myDataSet.MonthlyLoanReleased, myDataSet.LoanSummary},
                New String() {"ReportTitle", Me.Text, "DateRange", Format(DateTimePickerFrom.Value, "MMMM dd, yyyy") & " - " & Format(DateTimePickerTo.Value, "MMMM dd, yyyy")})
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
