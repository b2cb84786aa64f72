Imports Microsoft.Reporting.WinForms

''' <summary>
''' Column interface: the period's posted debits and credits side by side, per level 3 account
''' (summarized, the default; menu Column Interface Summarized) or per level 4 account (ReportMode "Detailed").
''' </summary>
Public Class frmReportColumnInterface3rdLevel

    ''' <summary>
    ''' Set by the MDIParent1 handler before Show: "" for the 3rd level summary, "Detailed" for
    ''' the level 4 columns.
    ''' </summary>
    Public ReportMode As String = ""
    ''' <summary>
    ''' Caption set by the MDIParent1 handler for a menu item that shares a mode with another.
    ''' </summary>
    Public ReportCaption As String = ""
    Public myDataSet As New dsTrialBalanceDaily2

    Private Sub frmReportColumnInterface3rdLevel_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If ReportMode = "Detailed" Then
            Me.Text = "Report Column Interface"
            LabelTitle.Text = Me.Text
        End If
        If ReportCaption <> "" Then Me.Text = ReportCaption
        LabelTitle.Text = Me.Text
        ReportFillCombo(ComboBoxFilter, ReportSqlProjects)
        DateTimePickerFrom.Value = New Date(Today.Year, Today.Month, 1)
        DateTimePickerTo.Value = Today
    End Sub

    Public Function FillReport(ByVal date_from As Date, ByVal date_to As Date, ByVal idproject As String) As dsTrialBalanceDaily2
        myDataSet.TrialBalance.Clear()
        Dim code As String = "g3.gl3_code_level AS gl4_code, g3.gl3_name AS gl4_name"
        Dim group As String = " GROUP BY g3.idgl3 ORDER BY g3.gl3_code_level"
        If ReportMode = "Detailed" Then
            code = "g.gl4_code, g.gl4_name"
            group = " GROUP BY g.idgl4 ORDER BY g.gl4_code"
        End If
        ReportFill(myDataSet.TrialBalance,
            "SELECT g1.gl1_name, g2.nolevel AS gl2_nolevel, g2.gl2_name, g3.nolevel AS gl3_nolevel, g3.gl3_name, " & code & "," &
            " SUM(td.debit) AS debit, SUM(td.credit) AS credit" &
            ReportGLJoin & " WHERE " & ReportLedgerPosted & " AND t.doc_date BETWEEN @date_from AND @date_to" & group,
            "@date_from", date_from.Date, "@date_to", date_to.Date, "@idproject", idproject)
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerFrom.Value, DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter))
            Dim total_debit As Decimal = ReportSum(myDataSet.TrialBalance, "debit")
            Dim total_credit As Decimal = ReportSum(myDataSet.TrialBalance, "credit")
            LabelTotals.Text = "Debit: " & Format(total_debit, "#,##0.00") & "   Credit: " & Format(total_credit, "#,##0.00")
            ReportShow(ReportViewer1, "PririBex.ReportColumnInterface.rdlc", Me.Text, "dsTrialBalanceDaily2_TrialBalance", myDataSet.TrialBalance,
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
