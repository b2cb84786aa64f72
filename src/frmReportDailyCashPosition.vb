' Load only sets the caption and defaults both pickers to today, and nothing is queried until
' Refresh. RefreshReport calls FillReport, which refills all five tables of myDataSet and sets
' BeginningCash and EndingCash. It then reads those same fields for the totals label and the
' report parameters. FillReport must therefore run before the totals are read, and each refresh
' replaces the previous results instead of adding to them.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Daily cash position from the period's posted entries: collections per collector (OR), the
''' collections per credited account, disbursements (CV, CD), journal vouchers (JV) and withdrawals
''' (SW). The cash accounts are the accounts the receipts debit; beginning cash is their balance
''' before the period and ending cash adds the period's movement on them.
''' </summary>
Public Class frmReportDailyCashPosition

    Public ReportMode As String = ""
    Public ReportCaption As String = ""
    Public myDataSet As New dsDailyCashPosition
    ''' <summary>
    ''' Both cash figures are written only by FillReport and are reset to 0 on each run, so they
    ''' hold the figures of the latest fill.
    ''' </summary>
    Public BeginningCash As Decimal
    Public EndingCash As Decimal

    Private Sub frmReportDailyCashPosition_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If ReportCaption <> "" Then Me.Text = ReportCaption
        LabelTitle.Text = Me.Text
        ReportFillCombo(ComboBoxFilter, ReportSqlProjects)
        DateTimePickerFrom.Value = Today
        DateTimePickerTo.Value = Today
    End Sub

    Public Function FillReport(ByVal date_from As Date, ByVal date_to As Date, ByVal idproject As String) As dsDailyCashPosition
        ' Every table in the DataSet is emptied, so a second refresh does not append to the rows
        ' of the first.
        For Each t As DataTable In myDataSet.Tables
            t.Clear()
        Next
        Dim period As String = " AND t.doc_date BETWEEN @date_from AND @date_to"
        ' One flat array of name and value pairs serves all six queries, and .Date drops the time
        ' of day from the pickers.
        Dim args() As Object = {"@date_from", date_from.Date, "@date_to", date_to.Date, "@idproject", idproject}
        ' Rows are grouped by the collector link, so OR lines with no tran_collector row fall into
        ' one NULL group shown as (No Collector). DISTINCT lists each OR number once even when its
        ' document has several debit lines.
        ReportFill(myDataSet.Collection,
            "SELECT IFNULL(CONCAT(co.firstname, ' ', co.surname), '(No Collector)') AS CollectorName," &
            " GROUP_CONCAT(DISTINCT d.doc_num ORDER BY d.doc_num SEPARATOR ', ') AS ORnumbers, SUM(td.debit) AS Collection_Amount" &
            ReportGLJoin & " LEFT JOIN tran_collector tc ON tc.idtran=t.idtran LEFT JOIN collector co ON tc.idcollector=co.idcollector" &
            " WHERE " & ReportPosted & " AND dt.doc_type = 'OR'" & period & " GROUP BY tc.idcollector ORDER BY CollectorName", args)
        ' Every row carries the same grand total: collectors with 1,000 and 2,500 both get 3,500.
        Dim total_collection As Decimal = ReportSum(myDataSet.Collection, "Collection_Amount")
        For Each r As DataRow In myDataSet.Collection.Rows
            r("Total_Collection") = total_collection
        Next
        ' Only the credit lines of receipts are taken, so the debit side is left out; a line
        ' crediting 500 adds 500 to its account.
        ReportFill(myDataSet.CollectionPerAccount,
            "SELECT g.gl4_code AS AccountCode, g.gl4_name AS AccountName, SUM(td.credit - td.debit) AS Amount" & ReportGLJoin &
            " WHERE " & ReportPosted & " AND dt.doc_type = 'OR' AND td.credit > 0" & period & " GROUP BY g.idgl4 ORDER BY g.gl4_code", args)
        ' There is one row per debit line, and the check date falls back to the document date and
        ' the payee to the client's name when check_out gives no value.
        ReportFill(myDataSet.Disbursement,
            "SELECT d.doc_num AS CVNumber, DATE_FORMAT(IFNULL(co.check_date, t.doc_date), '%Y-%m-%d') AS CheckDate, cn.check_num AS CheckNumber," &
            " c.client_code AS Account_Code, IFNULL(co.payee, c.account_name) AS Account_Name, g.gl4_code AS GL_Code, g.gl4_name AS GL_Name, td.debit AS Check_Amount" &
            ReportGLJoin & " LEFT JOIN client c ON td.idclient=c.idclient LEFT JOIN check_out co ON co.idtran=t.idtran LEFT JOIN check_num cn ON co.idcheck_num=cn.idcheck_num" &
            " WHERE " & ReportPosted & " AND dt.doc_type IN ('CV', 'CD') AND td.debit > 0" & period & " ORDER BY d.doc_num, td.idtrandet", args)
        ReportFill(myDataSet.JournalVoucher,
            "SELECT d.doc_num AS JVNumber, g.gl4_code AS GL_Code, g.gl4_name AS GL_Name, td.debit AS Debit, td.credit AS Credit" & ReportGLJoin &
            " WHERE " & ReportPosted & " AND dt.doc_type = 'JV'" & period & " ORDER BY d.doc_num, td.idtrandet", args)
        ReportFill(myDataSet.Withdrawal,
            "SELECT d.doc_num AS WDNumber, c.client_code AS Account_Code, c.account_name AS Account_Name, g.gl4_code AS GL_Code, g.gl4_name AS GL_Name, td.debit AS Amount" &
            ReportGLJoin & " LEFT JOIN client c ON td.idclient=c.idclient" &
            " WHERE " & ReportPosted & " AND dt.doc_type = 'SW' AND td.debit > 0" & period & " ORDER BY d.doc_num, td.idtrandet", args)

        'cash accounts: those the receipts debit
        Dim cash As New DataTable
        ' The cash accounts are taken from every OR debit line in the table, with no date or
        ' posting filter. The outer query runs to date_to. Debits of 10,000 and credits of 4,000
        ' before date_from give a beginning of 6,000, and period movement of +2,000 and -500 then
        ' gives an ending of 7,500. IFNULL turns an empty match into 0.
        ReportFill(cash, "SELECT IFNULL(SUM(IF(t.doc_date < @date_from, td.debit - td.credit, 0)), 0) AS beginning," &
            " IFNULL(SUM(td.debit - td.credit), 0) AS ending" & ReportGLJoin &
            " WHERE " & ReportLedgerPosted & " AND t.doc_date <= @date_to AND td.idgl4 IN" &
            " (SELECT DISTINCT td2.idgl4 FROM trandet td2 JOIN tran t2 ON td2.idtran=t2.idtran JOIN doc_type dt2 ON t2.iddoc_type=dt2.iddoc_type" &
            " WHERE dt2.doc_type = 'OR' AND td2.debit > 0)", args)
        BeginningCash = 0
        EndingCash = 0
        ' A SUM without GROUP BY returns one row even with no matches, so this check only guards
        ' an empty result.
        If cash.Rows.Count > 0 Then
            BeginningCash = CDec(cash.Rows(0)("beginning"))
            EndingCash = CDec(cash.Rows(0)("ending"))
        End If
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerFrom.Value, DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter))
            Dim total_collection As Decimal = ReportSum(myDataSet.Collection, "Collection_Amount")
            Dim total_disbursement As Decimal = ReportSum(myDataSet.Disbursement, "Check_Amount")
            Dim total_withdrawal As Decimal = ReportSum(myDataSet.Withdrawal, "Amount")
            LabelTotals.Text = "Beginning: " & Format(BeginningCash, "#,##0.00") & "   Collections: " & Format(total_collection, "#,##0.00") &
                "   Disbursements: " & Format(total_disbursement, "#,##0.00") & "   Withdrawals: " & Format(total_withdrawal, "#,##0.00") &
                "   Ending: " & Format(EndingCash, "#,##0.00")
            ' Data source names and tables pair by position, and the parameter array alternates
            ' name and value; the cash amounts go as ToString text in the current culture.
            ReportShowTables(ReportViewer1, "PririBex.ReportDailyCashPosition.rdlc", Me.Text,
                New String() {"dsDailyCashPosition_Collection", "dsDailyCashPosition_CollectionPerAccount", "dsDailyCashPosition_Disbursement", "dsDailyCashPosition_JournalVoucher", "dsDailyCashPosition_Withdrawal"},
                New DataTable() {myDataSet.Collection, myDataSet.CollectionPerAccount, myDataSet.Disbursement, myDataSet.JournalVoucher, myDataSet.Withdrawal},
                New String() {"ReportTitle", Me.Text, "DateRange", Format(DateTimePickerFrom.Value, "MMMM dd, yyyy") & " - " & Format(DateTimePickerTo.Value, "MMMM dd, yyyy"),
                              "BeginningCash", BeginningCash.ToString, "EndingCash", EndingCash.ToString})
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
