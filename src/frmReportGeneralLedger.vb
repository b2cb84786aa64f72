' Builds a general ledger from posted entries and shows it in a report viewer. Load sets the
' captions and fills the two filter combos, and the range defaults to the current month.
' RefreshReport calls FillReport, which runs a query for sums dated before the range and a
' mode-dependent query for the range. It then merges the two per account, keeping a running
' balance. RefreshReport totals that table and hands it to the embedded report. myDataSet is
' shared state: FillReport clears and refills it, and RefreshReport reads it afterwards.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' General ledger from the posted entries: for one account (or all), the balance brought forward
''' before the period, each entry of the period with its running balance, and the ending balance.
''' ReportMode: "" (monthly), "Detailed" (all accounts), "Per Transaction" (one line per document),
''' "Summarized Daily" (one line per account and day).
''' </summary>
Public Class frmReportGeneralLedger

    Public ReportMode As String = ""
    ''' <summary>
    ''' Caption set by the MDIParent1 handler for a menu item that shares a mode with another.
    ''' </summary>
    Public ReportCaption As String = ""
    Public myDataSet As New dsGeneralLedgerDetailed

    Private Sub frmReportGeneralLedger_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Only "Summarized Daily" and "Per Transaction" change the query in FillReport.
        ' "Detailed", "" and any other value all use the per-entry query and differ here only in
        ' caption.
        Select Case ReportMode
            Case "Detailed" : Me.Text = "Report General Ledger - Detailed"
            Case "Per Transaction" : Me.Text = "Report General Ledger - Per Transaction"
            Case "Summarized Daily" : Me.Text = "Report General Ledger - Monthly Summarized Daily"
        End Select
        LabelTitle.Text = Me.Text
        ' A non-empty ReportCaption overrides the mode title for both the window and the label,
        ' because the label is copied after this line.
        If ReportCaption <> "" Then Me.Text = ReportCaption
        LabelTitle.Text = Me.Text
        ReportFillCombo(ComboBoxFilter, ReportSqlAccounts)
        ReportFillCombo(ComboBoxFilter2, ReportSqlProjects)
        ' The default range runs from the first of the current month to today.
        DateTimePickerFrom.Value = New Date(Today.Year, Today.Month, 1)
        DateTimePickerTo.Value = Today
    End Sub

    Public Function FillReport(ByVal date_from As Date, ByVal date_to As Date, ByVal idgl4 As String, ByVal idproject As String) As dsGeneralLedgerDetailed
        myDataSet.GeneralLedgerDetailed.Clear()
        ' An idgl4 of '0' selects every account. Any other value restricts both queries to that
        ' one account.
        Dim where As String = " WHERE " & ReportLedgerPosted & " AND (@idgl4='0' OR td.idgl4=@idgl4)"

        'balance brought forward, one line per account
        Dim beg As New DataTable
        ' Sums are taken strictly before date_from. An account with no earlier entries has no row
        ' here and starts at zero.
        ReportFill(beg, "SELECT g.gl4_code, g.gl4_name, SUM(td.debit) AS debit, SUM(td.credit) AS credit" & ReportGLJoin & where &
            " AND t.doc_date < @date_from GROUP BY g.idgl4",
            "@date_from", date_from.Date, "@idgl4", idgl4, "@idproject", idproject)

        Dim rows As New DataTable
        Dim sql As String
        Select Case ReportMode
            Case "Summarized Daily"
                ' The text columns are returned empty so that every mode yields the column set
                ' read by the copy loop below. If a column is missing, that loop throws.
                sql = "SELECT g.gl4_code, g.gl4_name, DATE_FORMAT(t.doc_date, '%Y-%m-%d') AS doc_date, '' AS doc_type, '' AS doc_num," &
                    " SUM(td.debit) AS debit, SUM(td.credit) AS credit, '' AS explanation, '' AS client_code, '' AS account_name, '' AS check_number" &
                    ReportGLJoin & where & " AND t.doc_date BETWEEN @date_from AND @date_to GROUP BY g.idgl4, t.doc_date ORDER BY g.gl4_code, t.doc_date"
            Case "Per Transaction"
                ' One line per account and transaction, with the first explanation found for that
                ' transaction.
                sql = "SELECT g.gl4_code, g.gl4_name, DATE_FORMAT(t.doc_date, '%Y-%m-%d') AS doc_date, dt.doc_type, d.doc_num," &
                    " SUM(td.debit) AS debit, SUM(td.credit) AS credit, (SELECT e.explanation FROM explanation e WHERE e.idtran=t.idtran LIMIT 1) AS explanation," &
                    " '' AS client_code, '' AS account_name, '' AS check_number" &
                    ReportGLJoin & where & " AND t.doc_date BETWEEN @date_from AND @date_to GROUP BY g.idgl4, t.idtran ORDER BY g.gl4_code, t.doc_date, d.doc_num"
            Case Else
                ' One line per entry detail. Ordering by idtrandet within a document keeps the
                ' running balance in a stable order.
                sql = "SELECT g.gl4_code, g.gl4_name, DATE_FORMAT(t.doc_date, '%Y-%m-%d') AS doc_date, dt.doc_type, d.doc_num," &
                    " td.debit, td.credit, (SELECT e.explanation FROM explanation e WHERE e.idtran=t.idtran LIMIT 1) AS explanation," &
                    " c.client_code, c.account_name," &
                    " (SELECT cn.check_num FROM check_out co JOIN check_num cn ON co.idcheck_num=cn.idcheck_num WHERE co.idtran=t.idtran LIMIT 1) AS check_number" &
                    ReportGLJoin & " LEFT JOIN client c ON td.idclient=c.idclient" & where &
                    " AND t.doc_date BETWEEN @date_from AND @date_to ORDER BY g.gl4_code, t.doc_date, d.doc_num, td.idtrandet"
        End Select
        ' Passing .Date drops the picker's time part from both bounds.
        ReportFill(rows, sql, "@date_from", date_from.Date, "@date_to", date_to.Date, "@idgl4", idgl4, "@idproject", idproject)

        'accounts in code order, each with its brought-forward line and its running balance
        Dim codes As New SortedDictionary(Of String, String)
        For Each r As DataRow In beg.Rows
            codes(r("gl4_code").ToString) = r("gl4_name").ToString
        Next
        For Each r As DataRow In rows.Rows
            codes(r("gl4_code").ToString) = r("gl4_name").ToString
        Next
        For Each code As String In codes.Keys
            Dim balance As Decimal = 0
            ' Quotes are doubled so a code containing an apostrophe still forms a valid Select
            ' filter. beg is grouped per account, so this sets the opening balance; an account
            ' absent from beg keeps zero.
            For Each b As DataRow In beg.Select("gl4_code = '" & code.Replace("'", "''") & "'")
                balance = CDec(b("debit")) - CDec(b("credit"))
            Next
            Dim bf As dsGeneralLedgerDetailed.GeneralLedgerDetailedRow = myDataSet.GeneralLedgerDetailed.NewGeneralLedgerDetailedRow
            bf.gl4_code = code
            bf.gl4_name = codes(code)
            bf.doc_date = Format(date_from, "yyyy-MM-dd")
            bf.doc_type = ""
            bf.doc_num = ""
            bf.explanation = "Balance Forwarded"
            ' Zero debit and credit keep the brought-forward line out of the totals that
            ' RefreshReport adds up.
            bf.debit = 0
            bf.credit = 0
            ' The balance is stored as text, and negatives are shown in parentheses: -1234.5
            ' becomes "(1,234.50)".
            bf.balance = Format(balance, "#,##0.00;(#,##0.00)")
            myDataSet.GeneralLedgerDetailed.AddGeneralLedgerDetailedRow(bf)
            ' The running balance follows the order of the rows returned here, which is the
            ' query's ORDER BY.
            For Each r As DataRow In rows.Select("gl4_code = '" & code.Replace("'", "''") & "'")
                Dim n As dsGeneralLedgerDetailed.GeneralLedgerDetailedRow = myDataSet.GeneralLedgerDetailed.NewGeneralLedgerDetailedRow
                n.gl4_code = code
                n.gl4_name = codes(code)
                n.doc_date = r("doc_date").ToString
                n.doc_type = r("doc_type").ToString
                n.doc_num = r("doc_num").ToString
                ' Summed columns can come back NULL, and these are read as zero.
                n.debit = If(IsDBNull(r("debit")), 0D, CDec(r("debit")))
                n.credit = If(IsDBNull(r("credit")), 0D, CDec(r("credit")))
                n.explanation = r("explanation").ToString
                n.client_code = r("client_code").ToString
                n.account_name = r("account_name").ToString
                n.check_number = r("check_number").ToString
                ' Example: a brought-forward 1,000.00, then a debit of 200 and a credit of 500,
                ' gives 1,200.00 and then 700.00.
                balance += n.debit - n.credit
                n.balance = Format(balance, "#,##0.00;(#,##0.00)")
                myDataSet.GeneralLedgerDetailed.AddGeneralLedgerDetailedRow(n)
            Next
        Next
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerFrom.Value, DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter), ReportComboValue(ComboBoxFilter2))
            ' The totals cover period movements only, because brought-forward rows carry zero
            ' amounts.
            Dim total_debit As Decimal = ReportSum(myDataSet.GeneralLedgerDetailed, "debit")
            Dim total_credit As Decimal = ReportSum(myDataSet.GeneralLedgerDetailed, "credit")
            LabelTotals.Text = "Debit: " & Format(total_debit, "#,##0.00") & "   Credit: " & Format(total_credit, "#,##0.00")
            ReportShow(ReportViewer1, "PririBex.ReportGeneralLedgerDetailed.rdlc", Me.Text, "dsGeneralLedgerDetailed_GeneralLedgerDetailed", myDataSet.GeneralLedgerDetailed,
                "ReportTitle", Me.Text, "DateRange", Format(DateTimePickerFrom.Value, "MMMM dd, yyyy") & " - " & Format(DateTimePickerTo.Value, "MMMM dd, yyyy"))
        Catch ex As Exception
            ' Any failure in filling or showing the report is reported in a message box. The
            ' Finally still restores the cursor.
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
