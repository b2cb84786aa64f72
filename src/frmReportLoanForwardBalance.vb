' Builds the loan balance report for one day. Load sets the caption and the filter choices, and
' each Refresh click runs FillReport with the picked day, loan type and project, totals the
' loan_balance column and hands the rows to the viewer. FillReport clears myDataSet before each
' query, so the label, the total and the report all describe the same run. ReportMode changes only
' the caption and, for "Over Payment", which balances are kept.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Loan balances as of a day: every posted loan whose loan account (its posted debits less
''' credits up to the day) is not zero. ReportMode: "" all such loans; "Over Payment" only the
''' loans paid beyond their balance (negative); "Summary", "Per Type", "Multi-Columns",
''' "Schedule" give the menu variant's caption over the same rows.
''' </summary>
Public Class frmReportLoanForwardBalance

    ''' <summary>
    ''' Read in Load and in FillReport, so it has to be set before the form loads.
    ''' </summary>
    Public ReportMode As String = ""
    ''' <summary>
    ''' Caption set by the MDIParent1 handler for a menu item that shares a mode with another.
    ''' </summary>
    Public ReportCaption As String = ""
    Public myDataSet As New dsLoanCurrentBalance

    Private Sub frmReportLoanForwardBalance_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Select Case ReportMode
            Case "Per Type" : Me.Text = "Loan Balance - Per Type"
            Case "Summary" : Me.Text = "Loan Balance - Summary"
            Case "Over Payment" : Me.Text = "Loan Balance - Over Payment"
            Case "Multi-Columns" : Me.Text = "Loan Balance - Multi-Columns"
            Case "Schedule" : Me.Text = "Schedule of Loans Receivable"
        End Select
        LabelTitle.Text = Me.Text
        ' A non-empty ReportCaption replaces the mode's caption in both the window title and the
        ' heading label, so two menu items sharing one mode can still be told apart.
        If ReportCaption <> "" Then Me.Text = ReportCaption
        LabelTitle.Text = Me.Text
        ReportFillCombo(ComboBoxFilter, ReportSqlLoanTypes)
        ReportFillCombo(ComboBoxFilter2, ReportSqlProjects)
        ' Nothing is fetched on load; the report stays empty until Refresh is clicked.
        DateTimePickerTo.Value = Today
    End Sub

    Public Function FillReport(ByVal date_to As Date, ByVal idgl4 As String, ByVal idproject As String) As dsLoanCurrentBalance
        myDataSet.LoanCurrentBalance.Clear()
        ' HAVING is needed rather than WHERE because loan_balance is an alias of the select list.
        ' A loan with debits of 10,000 and credits of 10,500 up to the day sums to -500 and
        ' appears in both the default and the "Over Payment" modes, while one with 10,000 and
        ' 10,000 sums to 0 and is dropped.
        Dim having As String = " HAVING loan_balance <> 0"
        If ReportMode = "Over Payment" Then having = " HAVING loan_balance < 0"
        ' The balance counts only posted, uncancelled entries on the loan's own account dated on
        ' or before the day, and a filter value of '0' matches every loan type or project.
        ReportFill(myDataSet.LoanCurrentBalance,
            "SELECT c.client_code AS code, c.account_name AS name, IFNULL(gd.gender, c.gender) AS gender, g.gl4_code, g.gl4_name, l.loan_amount," &
            " DATE_FORMAT(l.date_granted, '%Y-%m-%d') AS date_granted, DATE_FORMAT(l.maturity, '%Y-%m-%d') AS maturity," &
            " CAST(l.interest_rate AS CHAR) AS interest_rate, l.principal, l.interest, l.service_fee, CAST(l.terms AS CHAR) AS terms, dn.doc_num, l.posted, CAST(l.diminishing AS CHAR) AS diminishing," &
            " (SELECT IFNULL(SUM(td.debit - td.credit), 0) FROM trandet td JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet" &
            " JOIN tran t ON td.idtran=t.idtran WHERE tl.idloan=l.idloan AND td.idgl4=l.idgl4 AND t.posted='1' AND t.cancelled='0'" &
            " AND t.doc_date <= @date_to) AS loan_balance" &
            " FROM loan l LEFT JOIN client c ON l.idclient=c.idclient LEFT JOIN gender gd ON c.idgender=gd.idgender LEFT JOIN gl4 g ON l.idgl4=g.idgl4" &
            " LEFT JOIN doc_num dn ON l.iddoc_num=dn.iddoc_num" &
            " WHERE l.posted='1' AND l.cancelled='0' AND l.date_granted <= @date_to" &
            " AND (@idgl4='0' OR l.idgl4=@idgl4) AND (@idproject='0' OR l.idproject=@idproject)" &
            having & " ORDER BY g.gl4_code, c.account_name",
            "@date_to", date_to.Date, "@idgl4", idgl4, "@idproject", idproject)
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter), ReportComboValue(ComboBoxFilter2))
            ' The same total feeds both the label and the TotalBalance report parameter, which is
            ' passed as text.
            Dim total As Decimal = ReportSum(myDataSet.LoanCurrentBalance, "loan_balance")
            LabelTotals.Text = "Loans: " & myDataSet.LoanCurrentBalance.Rows.Count & "   Total Balance: " & Format(total, "#,##0.00")
            ReportShow(ReportViewer1, "PririBex.ReportLoanCurrentBalance.rdlc", Me.Text, "dsLoanCurrentBalance_LoanCurrentBalance", myDataSet.LoanCurrentBalance,
                "ReportTitle", Me.Text, "DateAsOf", Format(DateTimePickerTo.Value, "MMMM dd, yyyy"), "TotalBalance", total.ToString)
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
        ' Nothing renders the viewer on load, so Refresh has to run before there is a report to
        ' print.
        ReportViewer1.PrintDialog()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
