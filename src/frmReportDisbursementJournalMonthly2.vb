Imports Microsoft.Reporting.WinForms

''' <summary>
''' Book of one kind of journal from the posted entries: every line of the period's documents of the
''' chosen types, and the summary per account (its debits equal its credits). The MDIParent1 handler
''' sets JournalDocTypes and Text: cash disbursement (CV and CD, the default), purchase (PJ), sales (SJ),
''' general journal (JV), DM/CM.
''' </summary>
Public Class frmReportDisbursementJournalMonthly2

    ''' <summary>
    ''' doc_type codes of the documents in the book.
    ''' </summary>
    Public JournalDocTypes() As String = {"CV", "CD"}
    ''' <summary>
    ''' "" (summarized), "Daily" (one day by default), "Detailed", "Sort by Check".
    ''' </summary>
    Public ReportMode As String = ""
    ''' <summary>
    ''' Caption set by the MDIParent1 handler for a menu item that shares a mode with another.
    ''' </summary>
    Public ReportCaption As String = ""
    Public myDataSet As New dsPurchaseJournal

    Private Sub frmReportDisbursementJournalMonthly2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LabelTitle.Text = Me.Text
        If ReportCaption <> "" Then Me.Text = ReportCaption
        LabelTitle.Text = Me.Text
        ReportFillCombo(ComboBoxFilter, ReportSqlProjects)
        DateTimePickerFrom.Value = New Date(Today.Year, Today.Month, 1)
        If ReportMode = "Daily" Then DateTimePickerFrom.Value = Today
        DateTimePickerTo.Value = Today
    End Sub

    Public Function FillReport(ByVal date_from As Date, ByVal date_to As Date, ByVal idproject As String) As dsPurchaseJournal
        myDataSet.PurchaseJournal.Clear()
        myDataSet.Summary.Clear()
        Dim types As New List(Of String)
        Dim args As New List(Of Object)
        For i As Integer = 0 To JournalDocTypes.Length - 1
            types.Add("@doc_type" & i)
            args.Add("@doc_type" & i)
            args.Add(JournalDocTypes(i))
        Next
        args.AddRange(New Object() {"@date_from", date_from.Date, "@date_to", date_to.Date, "@idproject", idproject})
        Dim where As String = " WHERE " & ReportPosted & " AND dt.doc_type IN (" & String.Join(", ", types) & ")" &
            " AND t.doc_date BETWEEN @date_from AND @date_to"
        Dim order As String = " ORDER BY t.doc_date, d.doc_num, td.idtrandet"
        If ReportMode = "Sort by Check" Then order = " ORDER BY po_dr_number, t.doc_date, d.doc_num, td.idtrandet"
        ReportFill(myDataSet.PurchaseJournal,
            "SELECT DATE_FORMAT(t.doc_date, '%Y-%m-%d') AS doc_date, d.doc_num, c.client_code, c.account_name," &
            " (SELECT cn.check_num FROM check_out co JOIN check_num cn ON co.idcheck_num=cn.idcheck_num WHERE co.idtran=t.idtran LIMIT 1) AS po_dr_number," &
            " g.gl4_code, g.gl4_name, td.debit AS Debit, td.credit AS Credit," &
            " (SELECT e.explanation FROM explanation e WHERE e.idtran=t.idtran LIMIT 1) AS explanation" &
            ReportGLJoin & " LEFT JOIN client c ON td.idclient=c.idclient" & where & order, args.ToArray)
        ReportFill(myDataSet.Summary,
            "SELECT g.gl4_code, g.gl4_name, SUM(td.debit) AS debit, SUM(td.credit) AS credit" & ReportGLJoin & where &
            " GROUP BY g.idgl4 ORDER BY g.gl4_code", args.ToArray)
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerFrom.Value, DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter))
            Dim total_debit As Decimal = ReportSum(myDataSet.Summary, "debit")
            Dim total_credit As Decimal = ReportSum(myDataSet.Summary, "credit")
            LabelTotals.Text = "Debit: " & Format(total_debit, "#,##0.00") & "   Credit: " & Format(total_credit, "#,##0.00")
            Dim rdlc As String = "PririBex.ReportJournalSummarized.rdlc"
            If ReportMode <> "" Then rdlc = "PririBex.ReportJournalDetailed.rdlc"
            ReportShowTables(ReportViewer1, rdlc, Me.Text,
                New String() {"dsPurchaseJournal_PurchaseJournal", "dsPurchaseJournal_Summary"},
                New DataTable() {myDataSet.PurchaseJournal, myDataSet.Summary},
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
