' Lists the posted withdrawal slips of a date range, filtered by user and by project. On load, one
' combo gets the user list and the other gets the project list, and both dates default to today. A
' refresh fills the Withdrawal table of myDataSet through FillReport, totals its Amount column for
' the label and the report, and passes the selected teller's display text as a report parameter.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Withdrawals per teller: the period's posted withdrawal slips (SW) of one user (or all), each
''' with the client account debited and the amount withdrawn.
''' </summary>
Public Class frmReportWithdrawalsPerTeller2

    Public myDataSet As New dsDailyCashPosition

    Private Sub frmReportWithdrawalsPerTeller2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ReportFillCombo(ComboBoxFilter, ReportSqlUsers)
        ReportFillCombo(ComboBoxFilter2, ReportSqlProjects)
        DateTimePickerFrom.Value = Today
        DateTimePickerTo.Value = Today
    End Sub

    Public Function FillReport(ByVal date_from As Date, ByVal date_to As Date, ByVal idusers As String, ByVal idproject As String) As dsDailyCashPosition
        myDataSet.Withdrawal.Clear()
        ' Only debit lines above zero of SW documents are listed, so each slip's credit-side lines
        ' are left out. BETWEEN includes both end dates. A user id of "0" matches every user. The
        ' LEFT JOIN keeps lines without a client, and their client columns come back empty. Rows
        ' are ordered by slip number and then by detail id, which keeps each slip's lines in entry
        ' order.
        ReportFill(myDataSet.Withdrawal,
            "SELECT d.doc_num AS WDNumber, c.client_code AS Account_Code, c.account_name AS Account_Name, g.gl4_code AS GL_Code, g.gl4_name AS GL_Name," &
            " td.debit AS Amount" & ReportGLJoin & " LEFT JOIN client c ON td.idclient=c.idclient" &
            " WHERE " & ReportPosted & " AND dt.doc_type = 'SW' AND td.debit > 0 AND t.doc_date BETWEEN @date_from AND @date_to" &
            " AND (@idusers='0' OR t.idusers=@idusers) ORDER BY d.doc_num, td.idtrandet",
            "@date_from", date_from.Date, "@date_to", date_to.Date, "@idusers", idusers, "@idproject", idproject)
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerFrom.Value, DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter), ReportComboValue(ComboBoxFilter2))
            ' The total is taken from the freshly filled table, so it covers exactly the listed
            ' lines.
            Dim total As Decimal = ReportSum(myDataSet.Withdrawal, "Amount")
            LabelTotals.Text = "Total Withdrawals: " & Format(total, "#,##0.00")
            ' The Teller parameter is the combo's visible text, not the id used in the filter.
            ReportShow(ReportViewer1, "PririBex.ReportWithdrawalsPerTeller.rdlc", Me.Text, "dsDailyCashPosition_Withdrawal", myDataSet.Withdrawal,
                "ReportTitle", Me.Text, "Teller", ComboBoxFilter.Text,
                "DateRange", Format(DateTimePickerFrom.Value, "MMMM dd, yyyy") & " - " & Format(DateTimePickerTo.Value, "MMMM dd, yyyy"),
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
