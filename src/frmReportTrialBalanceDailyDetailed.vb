' Builds a one-day trial balance for a project filter and shows it in a report viewer. On load,
' the project list fills the filter and the date defaults to today. A refresh first fills
' myDataSet through FillReport, then sums its debit and credit columns for the totals label and
' the report parameters. FillReport is public and returns the filled dataset, so it can also be
' called with a date and project id without using the form's controls.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Trial balance as of one day: the net balance of every level 4 account from the posted entries,
''' in the debit or the credit column. The two column totals are equal when every posted entry is
''' balanced.
''' </summary>
Public Class frmReportTrialBalanceDailyDetailed

    Public myDataSet As New dsTrialBalanceDaily2

    Private Sub frmReportTrialBalanceDailyDetailed_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ReportFillCombo(ComboBoxFilter, ReportSqlProjects)
        DateTimePickerTo.Value = Today
    End Sub

    ''' <summary>
    ''' Fills the TrialBalance table for the day and project ("0" = all).
    ''' </summary>
    Public Function FillReport(ByVal date_to As Date, ByVal idproject As String) As dsTrialBalanceDaily2
        ' Clearing first keeps repeated refreshes from adding to the rows of the previous run.
        myDataSet.TrialBalance.Clear()
        ' Each account's net is placed on one side only. For example, debits of 1500 and credits
        ' of 1000 give debit 500 and credit 0. Equal sums give 0 on both sides, and HAVING drops
        ' that account. There is no lower date bound, so the figures are cumulative up to the day.
        ' Passing .Date removes the picker's time of day before the comparison.
        ReportFill(myDataSet.TrialBalance,
            "SELECT g1.gl1_name, g2.nolevel AS gl2_nolevel, g2.gl2_name, g3.nolevel AS gl3_nolevel, g3.gl3_name, g.gl4_code, g.gl4_name," &
            " IF(SUM(td.debit)-SUM(td.credit) > 0, SUM(td.debit)-SUM(td.credit), 0) AS debit," &
            " IF(SUM(td.credit)-SUM(td.debit) > 0, SUM(td.credit)-SUM(td.debit), 0) AS credit" &
            ReportGLJoin & " WHERE " & ReportLedgerPosted & " AND t.doc_date <= @date_to" &
            " GROUP BY g.idgl4 HAVING debit <> 0 OR credit <> 0 ORDER BY g.gl4_code",
            "@date_to", date_to.Date, "@idproject", idproject)
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter))
            ' The totals are read from the table that FillReport has just filled, so FillReport
            ' must run before them.
            Dim total_debit As Decimal = ReportSum(myDataSet.TrialBalance, "debit")
            Dim total_credit As Decimal = ReportSum(myDataSet.TrialBalance, "credit")
            LabelTotals.Text = "Debit: " & Format(total_debit, "#,##0.00") & "   Credit: " & Format(total_credit, "#,##0.00")
            ' The totals go to the report as unformatted ToString text, while the label shows them
            ' with grouping and two decimals.
            ReportShow(ReportViewer1, "PririBex.ReportTrialBalanceDaily2.rdlc", Me.Text, "dsTrialBalanceDaily2_TrialBalance", myDataSet.TrialBalance,
                "ReportTitle", Me.Text, "DateAsOf", Format(DateTimePickerTo.Value, "MMMM dd, yyyy"),
                "TotalDebit", total_debit.ToString, "TotalCredit", total_credit.ToString)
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
