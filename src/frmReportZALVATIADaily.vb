' Reports the period's posted DM documents in two tables: one row per detail line with its client,
' and one row per account with summed debits and credits. A caller may set ReportCaption before
' the form loads, and that caption then becomes the window and label title. A refresh fills both
' tables through FillReport, totals the summary's debit and credit columns for the label, and
' passes both tables to one report.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' DM/CM daily report: the lines of the period's posted debit/credit memos (document type DM) with
''' the client and account, and the summary per account (debits equal credits).
''' </summary>
Public Class frmReportZALVATIADaily

    Public ReportMode As String = ""
    Public ReportCaption As String = ""
    Public myDataSet As New dsZALVATIADaily

    Private Sub frmReportZALVATIADaily_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' An empty ReportCaption keeps the designer's title.
        If ReportCaption <> "" Then Me.Text = ReportCaption
        LabelTitle.Text = Me.Text
        ReportFillCombo(ComboBoxFilter, ReportSqlProjects)
        DateTimePickerFrom.Value = Today
        DateTimePickerTo.Value = Today
    End Sub

    Public Function FillReport(ByVal date_from As Date, ByVal date_to As Date, ByVal idproject As String) As dsZALVATIADaily
        myDataSet.ZALVATIADaily.Clear()
        myDataSet.Summary.Clear()
        ' One shared WHERE text makes the detail table and the summary cover exactly the same
        ' lines.
        Dim where As String = " WHERE " & ReportPosted & " AND dt.doc_type = 'DM' AND t.doc_date BETWEEN @date_from AND @date_to"
        ' The amount is signed: a debit of 250 gives 250, and a credit of 250 gives -250. Rows are
        ' ordered by date, document and detail id.
        ReportFill(myDataSet.ZALVATIADaily,
            "SELECT d.doc_num, c.client_code, c.account_name, c.atm_number, g.gl4_code, g.gl4_name, td.debit - td.credit AS amount" &
            ReportGLJoin & " LEFT JOIN client c ON td.idclient=c.idclient" & where & " ORDER BY t.doc_date, d.doc_num, td.idtrandet",
            "@date_from", date_from.Date, "@date_to", date_to.Date, "@idproject", idproject)
        ' The debit and credit sums are kept separate per account, not netted.
        ReportFill(myDataSet.Summary,
            "SELECT g.gl4_code, g.gl4_name, SUM(td.debit) AS debit, SUM(td.credit) AS credit" & ReportGLJoin & where &
            " GROUP BY g.idgl4 ORDER BY g.gl4_code",
            "@date_from", date_from.Date, "@date_to", date_to.Date, "@idproject", idproject)
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerFrom.Value, DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter))
            ' The totals come from the summary table, not from the signed amounts in the detail
            ' table.
            Dim total_debit As Decimal = ReportSum(myDataSet.Summary, "debit")
            Dim total_credit As Decimal = ReportSum(myDataSet.Summary, "credit")
            LabelTotals.Text = "Debit: " & Format(total_debit, "#,##0.00") & "   Credit: " & Format(total_credit, "#,##0.00")
            ' The data source names are paired with the tables by their position in the two
            ' arrays, so the order of each array must match the other.
            ReportShowTables(ReportViewer1, "PririBex.ReportZALVATIADaily.rdlc", Me.Text,
                New String() {"dsZALVATIADaily_ZALVATIADaily", "dsZALVATIADaily_Summary"},
                New DataTable() {myDataSet.ZALVATIADaily, myDataSet.Summary},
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
