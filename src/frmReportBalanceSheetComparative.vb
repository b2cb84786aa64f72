' Builds a two-column balance sheet in one pass over the entries up to the chosen day. Each
' account is summed twice: once over all its amounts, and once over only those dated on or before
' the comparison day from PreviousDate. A second query does the same for income and expenses to
' form the net surplus row. The loop then copies every row into the typed table with formatted
' columns and adds up the asset and liabilities-and-equity totals for both days.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Comparative balance sheet from the posted entries (document types 5 and 6 left out, net surplus
''' to date as an equity line): each account's balance as of the chosen day (ToDate) beside its
''' balance at the comparison day (Total_previous) and the difference. ReportMode "" or "Monthly
''' Comparative": the end of the month before; "Yearly Comparative": the same day a year earlier;
''' "Yearly Summarized": yearly, per level 3 account.
''' </summary>
Public Class frmReportBalanceSheetComparative

    Public ReportMode As String = ""
    Public ReportCaption As String = ""
    Public myDataSet As New dsBalanceSheetCompMonthly
    Public TotalAssets As Decimal
    Public TotalLiabilitiesEquity As Decimal
    Public TotalAssetsPrevious As Decimal
    Public TotalLiabilitiesEquityPrevious As Decimal

    Private Sub frmReportBalanceSheetComparative_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If ReportMode <> "" Then Me.Text = "Balance Sheet - " & ReportMode
        If ReportCaption <> "" Then Me.Text = ReportCaption
        LabelTitle.Text = Me.Text
        ReportFillCombo(ComboBoxFilter, ReportSqlProjects)
        DateTimePickerTo.Value = Today
    End Sub

    Public Function PreviousDate(ByVal date_to As Date) As Date
        ' Both Yearly modes compare with the same day one year earlier; every other mode takes the
        ' last day of the month before, so the 15th of a month compares with the month-end just
        ' past. The result is earlier than date_to in both branches, which keeps Total_previous a
        ' subset of ToDate.
        If ReportMode.StartsWith("Yearly") Then Return date_to.Date.AddYears(-1)
        Return New Date(date_to.Year, date_to.Month, 1).AddDays(-1)
    End Function

    Public Function FillReport(ByVal date_to As Date, ByVal idproject As String) As dsBalanceSheetCompMonthly
        myDataSet.BalanceSheet.Clear()
        Dim date_prev As Date = PreviousDate(date_to)
        ' The expression is built once and used in both sums, with assets at debit less credit and
        ' the other levels at credit less debit.
        Dim amount As String = "IF(g1.idgl1 = 1, td.debit - td.credit, td.credit - td.debit)"
        Dim code As String = "g.gl4_code, g.gl4_name"
        ' HAVING keeps an account that is zero now but had a balance at the comparison day, so it
        ' still shows its difference.
        Dim group As String = " GROUP BY g.idgl4 HAVING ToDate <> 0 OR Total_previous <> 0 ORDER BY g1.idgl1, g3.gl3_code_level, g.gl4_code"
        ' Summarized mode groups by level 3 account and writes its code and name into the gl4
        ' columns, so one typed table and report layout serve both modes.
        If ReportMode = "Yearly Summarized" Then
            code = "g3.gl3_code_level AS gl4_code, g3.gl3_name AS gl4_name"
            group = " GROUP BY g3.idgl3 HAVING ToDate <> 0 OR Total_previous <> 0 ORDER BY g1.idgl1, g3.gl3_code_level"
        End If
        Dim where As String = " WHERE " & ReportPosted & " AND t.doc_date <= @date_to AND t.iddoc_type <> '5' AND t.iddoc_type <> '6'"
        Dim rows As New DataTable
        ReportFill(rows,
            "SELECT g1.idgl1, g1.gl1_name, g2.nolevel AS gl2_nolevel, g2.gl2_name, g3.nolevel AS gl3_nolevel, g3.gl3_name, " & code & "," &
            " SUM(" & amount & ") AS ToDate, SUM(IF(t.doc_date <= @date_prev, " & amount & ", 0)) AS Total_previous" &
            ReportGLJoin & where & " AND g1.idgl1 < 4" & group,
            "@date_to", date_to.Date, "@date_prev", date_prev, "@idproject", idproject)
        Dim ns As New DataTable
        ReportFill(ns, "SELECT IFNULL(SUM(td.credit - td.debit), 0) AS ToDate, IFNULL(SUM(IF(t.doc_date <= @date_prev, td.credit - td.debit, 0)), 0) AS Total_previous" &
            ReportGLJoin & where & " AND g1.idgl1 >= 4", "@date_to", date_to.Date, "@date_prev", date_prev, "@idproject", idproject)
        Dim surplus As DataRow = rows.NewRow
        surplus("idgl1") = 3
        surplus("gl1_name") = "EQUITY"
        ' The caption is copied from a fetched equity row so the surplus groups with them; with
        ' none, "EQUITY" is kept.
        For Each r As DataRow In rows.Select("idgl1 = 3")
            surplus("gl1_name") = r("gl1_name")
        Next
        surplus("gl2_nolevel") = True
        surplus("gl2_name") = "Net Surplus"
        surplus("gl3_nolevel") = True
        surplus("gl3_name") = "Net Surplus"
        surplus("gl4_code") = ""
        surplus("gl4_name") = "Net Surplus (Loss) to Date"
        ' The surplus query has no GROUP BY, so it returns one row, and IFNULL turns an empty
        ' period into 0, which the CDec calls in the loop rely on.
        surplus("ToDate") = If(ns.Rows.Count > 0, ns.Rows(0)("ToDate"), 0)
        surplus("Total_previous") = If(ns.Rows.Count > 0, ns.Rows(0)("Total_previous"), 0)
        rows.Rows.Add(surplus)

        TotalAssets = 0 : TotalLiabilitiesEquity = 0 : TotalAssetsPrevious = 0 : TotalLiabilitiesEquityPrevious = 0
        For Each r As DataRow In rows.Rows
            Dim n As dsBalanceSheetCompMonthly.BalanceSheetRow = myDataSet.BalanceSheet.NewBalanceSheetRow
            n.gl1_name = r("gl1_name").ToString
            ' A NULL nolevel flag is read as False.
            n.gl2_nolevel = Not IsDBNull(r("gl2_nolevel")) AndAlso CBool(r("gl2_nolevel"))
            n.gl2_name = r("gl2_name").ToString
            n.gl3_nolevel = Not IsDBNull(r("gl3_nolevel")) AndAlso CBool(r("gl3_nolevel"))
            n.gl3_name = r("gl3_name").ToString
            n.gl4_code = r("gl4_code").ToString
            n.gl4_name = r("gl4_name").ToString
            n.ToDate = CDec(r("ToDate"))
            n.total_amount = n.ToDate
            n.Total_previous = CDec(r("Total_previous"))
            n.balance_string = Format(n.ToDate, "#,##0.00;(#,##0.00)")
            n.previous_balance = Format(n.Total_previous, "#,##0.00;(#,##0.00)")
            ' An account that moved from 2,000 to 2,500 shows a difference of 500; amounts below
            ' zero print in parentheses.
            n.difference = Format(n.ToDate - n.Total_previous, "#,##0.00;(#,##0.00)")
            myDataSet.BalanceSheet.AddBalanceSheetRow(n)
            ' Rows are split for the totals by idgl1 alone, so the surplus row, set to 3, counts
            ' with liabilities and equity.
            If CInt(r("idgl1")) = 1 Then
                TotalAssets += n.ToDate
                TotalAssetsPrevious += n.Total_previous
            Else
                TotalLiabilitiesEquity += n.ToDate
                TotalLiabilitiesEquityPrevious += n.Total_previous
            End If
        Next
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter))
            LabelTotals.Text = "Assets: " & Format(TotalAssets, "#,##0.00") & " / " & Format(TotalAssetsPrevious, "#,##0.00") &
                "   Liabilities and Equity: " & Format(TotalLiabilitiesEquity, "#,##0.00") & " / " & Format(TotalLiabilitiesEquityPrevious, "#,##0.00")
            ReportShow(ReportViewer1, "PririBex.ReportBalanceSheetComparative.rdlc", Me.Text, "dsBalanceSheetCompMonthly_BalanceSheet", myDataSet.BalanceSheet,
                "ReportTitle", Me.Text, "DateAsOf", Format(DateTimePickerTo.Value, "MMMM dd, yyyy"),
                "DatePrevious", Format(PreviousDate(DateTimePickerTo.Value), "MMMM dd, yyyy"))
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
