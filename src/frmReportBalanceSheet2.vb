' Builds the balance sheet table in three steps. One query sums each level 4 GL account under
' levels 1 to 3, a second sums income and expense accounts into a single net surplus, and a built
' row adds that surplus under equity. FillReport also sets the public totals that RefreshReport
' shows in the label and passes to the report.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Balance sheet as of a day from the posted entries: assets (level 1 id 1) at debit less credit,
''' liabilities and equity (ids 2 and 3) at credit less debit, and the net surplus to date (income
''' less expenses, ids 4 and up) as one more equity line. Forward balances of loans and
''' accounts (document types 5 FL and 6 FB) are left out, as in the consolidated sheets.
''' </summary>
Public Class frmReportBalanceSheet2

    Public myDataSet As New dsBalanceSheet
    Public TotalAssets As Decimal
    Public TotalLiabilitiesEquity As Decimal
    Public NetSurplus As Decimal

    Private Sub frmReportBalanceSheet2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ReportFillCombo(ComboBoxFilter, ReportSqlProjects)
        DateTimePickerTo.Value = Today
    End Sub

    Public Function FillReport(ByVal date_to As Date, ByVal idproject As String) As dsBalanceSheet
        myDataSet.BalanceSheet.Clear()
        ' ReportGLJoin has to supply the FROM clause and the joins behind the td, t, g, g1, g2 and
        ' g3 aliases. Both queries reuse this WHERE, so the surplus counts the same entries as the
        ' account lines.
        Dim where As String = " WHERE " & ReportPosted & " AND t.doc_date <= @date_to AND t.iddoc_type <> '5' AND t.iddoc_type <> '6'"
        ReportFill(myDataSet.BalanceSheet,
            "SELECT g1.gl1_name, g2.nolevel AS gl2_nolevel, g2.gl2_name, g3.nolevel AS gl3_nolevel, g3.gl3_name, g.gl4_code, g.gl4_name," &
            " IF(g1.idgl1 = 1, SUM(td.debit) - SUM(td.credit), SUM(td.credit) - SUM(td.debit)) AS ToDate," &
            " CAST(g1.idgl1 AS CHAR) AS balance_string" &
            ReportGLJoin & where & " AND g1.idgl1 < 4" &
            " GROUP BY g.idgl4 HAVING ToDate <> 0 ORDER BY g1.idgl1, g3.gl3_code_level, g.gl4_code",
            "@date_to", date_to.Date, "@idproject", idproject)

        Dim ns As New DataTable
        ' An aggregate with no GROUP BY yields one row, and IFNULL makes it 0 when nothing
        ' matches; income credits of 5,000 against expense debits of 3,200 give a surplus of
        ' 1,800.
        ReportFill(ns, "SELECT IFNULL(SUM(td.credit) - SUM(td.debit), 0) AS net" & ReportGLJoin & where & " AND g1.idgl1 >= 4",
            "@date_to", date_to.Date, "@idproject", idproject)
        NetSurplus = 0
        If ns.Rows.Count > 0 AndAlso Not IsDBNull(ns.Rows(0)("net")) Then NetSurplus = CDec(ns.Rows(0)("net"))

        Dim equity_name As New DataTable
        ReportFill(equity_name, "SELECT gl1_name FROM gl1 WHERE idgl1 = 3")
        Dim r As dsBalanceSheet.BalanceSheetRow = myDataSet.BalanceSheet.NewBalanceSheetRow
        ' The equity caption is read from gl1 so the surplus line groups with the other equity
        ' rows; "EQUITY" is used only when that row is absent.
        r.gl1_name = If(equity_name.Rows.Count > 0, equity_name.Rows(0)(0).ToString, "EQUITY")
        r.gl2_nolevel = True
        r.gl2_name = "Net Surplus"
        r.gl3_nolevel = True
        r.gl3_name = "Net Surplus"
        r.gl4_code = ""
        r.gl4_name = "Net Surplus (Loss) to Date"
        r.ToDate = NetSurplus
        r.balance_string = "3"
        myDataSet.BalanceSheet.AddBalanceSheetRow(r)

        ' The totals must be taken before the loop below, which overwrites balance_string with the
        ' formatted amount and so erases the side marker these filters read.
        TotalAssets = ReportSum(myDataSet.BalanceSheet, "ToDate", "balance_string = '1'")
        TotalLiabilitiesEquity = ReportSum(myDataSet.BalanceSheet, "ToDate", "balance_string <> '1'")
        For Each row As dsBalanceSheet.BalanceSheetRow In myDataSet.BalanceSheet.Rows
            ' Negatives print in parentheses: -1234.5 becomes (1,234.50).
            row.balance_string = Format(row.ToDate, "#,##0.00;(#,##0.00)")
        Next
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter))
            LabelTotals.Text = "Assets: " & Format(TotalAssets, "#,##0.00") & "   Liabilities and Equity: " & Format(TotalLiabilitiesEquity, "#,##0.00")
            ReportShow(ReportViewer1, "PririBex.ReportBalanceSheet.rdlc", Me.Text, "dsBalanceSheet_BalanceSheet", myDataSet.BalanceSheet,
                "ReportTitle", "Statement of Financial Condition", "DateAsOf", Format(DateTimePickerTo.Value, "MMMM dd, yyyy"),
                "TotalAssets", TotalAssets.ToString, "TotalLiabilitiesEquity", TotalLiabilitiesEquity.ToString)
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
