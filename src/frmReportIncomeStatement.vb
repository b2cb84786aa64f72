' Builds the statement of operation in three steps. GetPeriods turns the two picker dates and
' ReportMode into the two column periods. FillReport runs one grouped query over both periods,
' copies the rows into myDataSet.Income and sums the totals. RefreshReport then passes the data
' and the period headers to the report viewer. GetPeriods runs twice per refresh, so the headers
' and the data come from the same mode and dates.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Statement of operation (income and expenses) from the posted entries, leaving out forward
''' balances and closing entries (document types 5, 6 and 12). Income (level 1 id 4) counts credits less
''' debits, expenses (ids 5 and up) debits less credits; the net is income less expenses. Two
''' columns, per ReportMode:
''' ""  ToDate = January 1 to the To date, ForTheMonth = the To date's month;
''' "With Range" / "Fiscal Year" / "With Range Fiscal Year"  ToDate = From to To, ForTheMonth = the To date's month;
''' "Monthly Comparative", "Monthly Comparative 2"  ToDate = the To date's month, ForTheMonth = the month before;
''' "Yearly Comparative", "Yearly Comparative No GRF", "Yearly Comparative Fiscal Year"  ToDate = From to To,
''' ForTheMonth = the same range a year earlier; "Yearly Summarized"  as yearly comparative, per level 3 account.
''' </summary>
Public Class frmReportIncomeStatement

    ''' <summary>
    ''' Compared as an exact string in GetPeriods and FillReport. Text matching no Case takes the
    ''' From-to-To branch, and only "Yearly Summarized" changes the grouping.
    ''' </summary>
    Public ReportMode As String = ""
    Public ReportCaption As String = ""
    Public myDataSet As New dsIncomeStatement
    ''' <summary>
    ''' These four fields are written only by FillReport and hold the figures of its last run, so
    ''' read them after calling it.
    ''' </summary>
    Public TotalIncome As Decimal
    Public TotalExpenses As Decimal
    Public NetToDate As Decimal
    Public NetForTheMonth As Decimal

    Private Sub frmReportIncomeStatement_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If ReportMode <> "" Then Me.Text = "Statement of Operation - " & ReportMode
        If ReportCaption <> "" Then Me.Text = ReportCaption
        LabelTitle.Text = Me.Text
        ReportFillCombo(ComboBoxFilter, ReportSqlProjects)
        DateTimePickerFrom.Value = New Date(Today.Year, 1, 1)
        DateTimePickerTo.Value = Today
    End Sub

    ''' <summary>
    ''' The two column periods for the mode: a (ToDate) and b (ForTheMonth).
    ''' </summary>
    Public Sub GetPeriods(ByVal date_from As Date, ByVal date_to As Date, ByRef a_from As Date, ByRef a_to As Date, ByRef b_from As Date, ByRef b_to As Date)
        ' AddDays(-1) from this first-of-month gives the previous month's last day, so month
        ' lengths and leap years need no special handling.
        Dim month_start As New Date(date_to.Year, date_to.Month, 1)
        ' These defaults serve the "" and Case Else branches, where column b runs from the first
        ' of the To month through the To date.
        a_to = date_to.Date
        b_from = month_start
        b_to = date_to.Date
        Select Case ReportMode
            Case ""
                a_from = New Date(date_to.Year, 1, 1)
            Case "Monthly Comparative", "Monthly Comparative 2"
                a_from = month_start
                b_from = month_start.AddMonths(-1)
                b_to = month_start.AddDays(-1)
            Case "Yearly Comparative", "Yearly Comparative No GRF", "Yearly Comparative Fiscal Year", "Yearly Summarized"
                a_from = date_from.Date
                ' AddYears(-1) on 29 February yields 28 February, so the prior-year column still
                ' gets a valid range.
                b_from = date_from.Date.AddYears(-1)
                b_to = date_to.Date.AddYears(-1)
            Case Else
                a_from = date_from.Date
        End Select
    End Sub

    Public Function FillReport(ByVal date_from As Date, ByVal date_to As Date, ByVal idproject As String) As dsIncomeStatement
        myDataSet.Income.Clear()
        Dim a_from, a_to, b_from, b_to As Date
        GetPeriods(date_from, date_to, a_from, a_to, b_from, b_to)
        ' Income accounts (level 1 id 4) add credits less debits and every other account adds
        ' debits less credits. A credit of 100 on income and a debit of 100 on an expense both add
        ' +100.
        Dim amount As String = "IF(g1.idgl1 = 4, td.credit - td.debit, td.debit - td.credit)"
        Dim code As String = "g.gl4_code, g.gl4_name"
        ' HAVING drops accounts that are zero in both columns, and the ordering puts income before
        ' expenses.
        Dim group As String = " GROUP BY g.idgl4 HAVING ToDate <> 0 OR ForTheMonth <> 0 ORDER BY g1.idgl1, g3.gl3_code_level, g.gl4_code"
        If ReportMode = "Yearly Summarized" Then
            ' Aliased to the gl4 column names so the row copying below works unchanged for level 3
            ' groups.
            code = "g3.gl3_code_level AS gl4_code, g3.gl3_name AS gl4_name"
            group = " GROUP BY g3.idgl3 HAVING ToDate <> 0 OR ForTheMonth <> 0 ORDER BY g1.idgl1, g3.gl3_code_level"
        End If
        Dim rows As New DataTable
        ReportFill(rows,
            "SELECT g1.idgl1, g1.gl1_name, g2.nolevel AS gl2_nolevel, g2.gl2_name, g3.nolevel AS gl3_nolevel, g3.gl3_name, " & code & "," &
            " SUM(IF(t.doc_date BETWEEN @a_from AND @a_to, " & amount & ", 0)) AS ToDate," &
            " SUM(IF(t.doc_date BETWEEN @b_from AND @b_to, " & amount & ", 0)) AS ForTheMonth" &
            ReportGLJoin & " WHERE " & ReportPosted & " AND g1.idgl1 >= 4 AND t.iddoc_type <> '5' AND t.iddoc_type <> '6' AND t.iddoc_type <> '12'" &
            " AND t.doc_date BETWEEN LEAST(@a_from, @b_from) AND GREATEST(@a_to, @b_to)" & group,
            "@a_from", a_from, "@a_to", a_to, "@b_from", b_from, "@b_to", b_to, "@idproject", idproject)

        TotalIncome = 0
        TotalExpenses = 0
        Dim income_month As Decimal = 0
        Dim expenses_month As Decimal = 0
        For Each r As DataRow In rows.Rows
            Dim n As dsIncomeStatement.IncomeRow = myDataSet.Income.NewIncomeRow
            n.gl1_name = r("gl1_name").ToString
            n.gl2_nolevel = Not IsDBNull(r("gl2_nolevel")) AndAlso CBool(r("gl2_nolevel"))
            n.gl2_name = r("gl2_name").ToString
            n.gl3_nolevel = Not IsDBNull(r("gl3_nolevel")) AndAlso CBool(r("gl3_nolevel"))
            n.gl3_name = r("gl3_name").ToString
            n.gl4_code = r("gl4_code").ToString
            n.gl4_name = r("gl4_name").ToString
            n.ToDate = CDec(r("ToDate"))
            n.ForTheMonth = CDec(r("ForTheMonth"))
            ' Negatives show in parentheses, so -1234.5 becomes (1,234.50).
            n.ToDate_String = Format(n.ToDate, "#,##0.00;(#,##0.00)")
            n.ForTheMonth_String = Format(n.ForTheMonth, "#,##0.00;(#,##0.00)")
            myDataSet.Income.AddIncomeRow(n)
            ' The WHERE clause keeps only idgl1 >= 4, so any id other than 4 here is an expense
            ' account.
            If CInt(r("idgl1")) = 4 Then
                TotalIncome += n.ToDate
                income_month += n.ForTheMonth
            Else
                TotalExpenses += n.ToDate
                expenses_month += n.ForTheMonth
            End If
        Next
        NetToDate = TotalIncome - TotalExpenses
        ' The month net uses local sums because only the ToDate totals are kept in fields.
        NetForTheMonth = income_month - expenses_month
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerFrom.Value, DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter))
            Dim a_from, a_to, b_from, b_to As Date
            ' Recomputed with the same picker values and ReportMode so the column headers match
            ' the periods FillReport just used.
            GetPeriods(DateTimePickerFrom.Value, DateTimePickerTo.Value, a_from, a_to, b_from, b_to)
            LabelTotals.Text = "Income: " & Format(TotalIncome, "#,##0.00") & "   Expenses: " & Format(TotalExpenses, "#,##0.00") & "   Net: " & Format(NetToDate, "#,##0.00;(#,##0.00)")
            ReportShow(ReportViewer1, "PririBex.ReportIncomeStatement.rdlc", Me.Text, "dsIncomeStatement_Income", myDataSet.Income,
                "ReportTitle", Me.Text,
                "ToDateHeader", Format(a_from, "MMM dd, yyyy") & " - " & Format(a_to, "MMM dd, yyyy"),
                "ForTheMonthHeader", Format(b_from, "MMM dd, yyyy") & " - " & Format(b_to, "MMM dd, yyyy"),
                "NetToDate", NetToDate.ToString, "NetForTheMonth", NetForTheMonth.ToString)
        Catch ex As Exception
            ' A failure in filling or showing is reported as a message, and Finally restores the
            ' cursor either way.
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
