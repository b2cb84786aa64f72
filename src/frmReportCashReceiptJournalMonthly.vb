' Builds a cash receipt journal for a date range, optionally narrowed to one collector, as detail
' lines plus per-account totals. Load turns ReportMode and ReportCaption into the caption and the
' default dates, and fills the two filter combos. RefreshReport calls FillReport, which clears and
' refills both tables of the shared myDataSet from one WHERE clause. It then sums the Summary
' table into the totals label and binds both tables to the viewer.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Cash receipt journal: every posted line of the period's official receipts (document, client,
''' account, debit, credit) and the summary per account, whose debits equal its credits.
''' ReportMode gives the menu variant's caption: "" (monthly), "Daily", "Monthly Detailed",
''' "Monthly Detailed 2", "Per Document", "BIR Monthly Detailed". "Savings Deposit" (Daily Savings Deposit)
''' lists instead the deposits of every document type: credits to the clients' credit accounts
''' (account_register accounts of credit level 4 accounts).
''' </summary>
Public Class frmReportCashReceiptJournalMonthly

    ''' <summary>
    ''' Read only in Load and FillReport, so set it before the form is shown; a value outside the
    ''' listed modes keeps the designer caption and the month-to-date period.
    ''' </summary>
    Public ReportMode As String = ""
    ''' <summary>
    ''' Caption set by the MDIParent1 handler for a menu item that shares a mode with another.
    ''' </summary>
    Public ReportCaption As String = ""
    ''' <summary>
    ''' The one DataSet that FillReport refills and returns, so a reference a caller keeps changes
    ''' on every later fill.
    ''' </summary>
    Public myDataSet As New dsDailyCollection

    Private Sub frmReportCashReceiptJournalMonthly_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The default period is month to date: on the 17th, From is the 1st and To is the 17th.
        ' Daily and Savings Deposit below move From to today, giving a one-day range.
        DateTimePickerFrom.Value = New Date(Today.Year, Today.Month, 1)
        DateTimePickerTo.Value = Today
        Select Case ReportMode
            Case "Daily"
                Me.Text = "Report Cash Receipt Journal - Daily"
                DateTimePickerFrom.Value = Today
            Case "Monthly Detailed" : Me.Text = "Report Cash Receipt Journal - Monthly Detailed"
            Case "Monthly Detailed 2" : Me.Text = "Report Cash Receipt Journal - Monthly Detailed 2"
            Case "Per Document" : Me.Text = "Report Cash Receipt Journal - Per Document"
            Case "BIR Monthly Detailed" : Me.Text = "Cash Collection Journal - Monthly Detailed (BIR)"
            Case "Savings Deposit"
                Me.Text = "Daily Savings Deposit"
                DateTimePickerFrom.Value = Today
        End Select
        LabelTitle.Text = Me.Text
        ' ReportCaption replaces the caption chosen by mode, and the title label is set again
        ' afterwards so it shows the final caption.
        If ReportCaption <> "" Then Me.Text = ReportCaption
        LabelTitle.Text = Me.Text
        ReportFillCombo(ComboBoxFilter, ReportSqlCollectors)
        ReportFillCombo(ComboBoxFilter2, ReportSqlProjects)
    End Sub

    Public Function FillReport(ByVal date_from As Date, ByVal date_to As Date, ByVal idcollector As String, ByVal idproject As String) As dsDailyCollection
        myDataSet.dtCollection.Clear()
        myDataSet.Summary.Clear()
        ' BETWEEN includes both ends, and the dates come in as whole days. With @idcollector '0'
        ' the collector test passes every line; any other id keeps only transactions whose
        ' tran_collector row has that collector.
        Dim where As String = " WHERE " & ReportPosted & " AND dt.doc_type = 'OR' AND t.doc_date BETWEEN @date_from AND @date_to" &
            " AND (@idcollector='0' OR tc.idcollector=@idcollector)"
        If ReportMode = "Savings Deposit" Then
            ' Savings Deposit replaces the whole clause and drops the doc_type test. It keeps
            ' lines with a positive credit, on an account whose g.debit is 0, whose idtrandet has
            ' a trandet_account row; the period and collector tests stay the same.
            where = " WHERE " & ReportPosted & " AND td.credit > 0 AND g.debit = 0" &
                " AND td.idtrandet IN (SELECT ta.idtrandet FROM trandet_account ta) AND t.doc_date BETWEEN @date_from AND @date_to" &
                " AND (@idcollector='0' OR tc.idcollector=@idcollector)"
        End If
        ' Ordering by date, document number and then idtrandet keeps each receipt's lines together
        ' in entry order; the LEFT JOIN to client keeps lines without a client, with null client
        ' columns.
        ReportFill(myDataSet.dtCollection,
            "SELECT d.doc_num, c.client_code, c.account_name, g.gl4_code, g.gl4_name, td.debit AS Debit, td.credit AS Credit," &
            " DATE_FORMAT(t.doc_date, '%Y-%m-%d') AS doc_date" &
            ReportGLJoin & " LEFT JOIN client c ON td.idclient=c.idclient LEFT JOIN tran_collector tc ON tc.idtran=t.idtran" & where &
            " ORDER BY t.doc_date, d.doc_num, td.idtrandet",
            "@date_from", date_from.Date, "@date_to", date_to.Date, "@idcollector", idcollector, "@idproject", idproject)
        ' Uses the same where string as the detail query, giving one row per idgl4 with the summed
        ' debits and credits of the lines that filter selects.
        ReportFill(myDataSet.Summary,
            "SELECT g.gl4_code, g.gl4_name, SUM(td.debit) AS debit, SUM(td.credit) AS credit" & ReportGLJoin & " LEFT JOIN tran_collector tc ON tc.idtran=t.idtran" & where &
            " GROUP BY g.idgl4 ORDER BY g.gl4_code",
            "@date_from", date_from.Date, "@date_to", date_to.Date, "@idcollector", idcollector, "@idproject", idproject)
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerFrom.Value, DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter), ReportComboValue(ComboBoxFilter2))
            Dim total_debit As Decimal = ReportSum(myDataSet.Summary, "debit")
            Dim total_credit As Decimal = ReportSum(myDataSet.Summary, "credit")
            ' Both totals are sums over the Summary rows; the #,##0.00 format turns 12345.5 into
            ' 12,345.50.
            LabelTotals.Text = "Debit: " & Format(total_debit, "#,##0.00") & "   Credit: " & Format(total_credit, "#,##0.00")
            ' The two data source names must match the dataset names inside the embedded report,
            ' and the tables are listed in the same order as the names; the last array holds
            ' parameter name and value pairs.
            ReportShowTables(ReportViewer1, "PririBex.ReportCashReceiptJournal.rdlc", Me.Text,
                New String() {"dsDailyCollection_dtCollection", "dsDailyCollection_Summary"},
                New DataTable() {myDataSet.dtCollection, myDataSet.Summary},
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
