' Builds one of six loan statistics reports for a date range, a project and one account or
' loan-type filter, all into the single LoanStatistics table. Load sets the caption and fills the
' filter combo with loan types or with the accounts found in net proceeds, preselecting a premium
' account in the premium modes. RefreshReport checks the range, calls FillReport, totals the three
' numeric columns and hands the table to one shared report definition. Every mode uses the same
' five column aliases, so the report and totals stay fixed even when a column holds a month or a
' deducted amount.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Loan statistics of a period (dsLoanStatistics: one row per group with the number of loans, their
''' loan amount and a charge), from the posted, not cancelled loans granted in the period and the
''' deductions from their proceeds (trandet_netproceed). ReportMode:
''' "Loan Statistics" per loan type: loans granted, loan amount, service fee;
''' "Other Payables" per payable account deducted from the proceeds (credit-nature accounts other
''' than the client's own accounts, previous loans, interest and service fee): loans, loan amount,
''' amount deducted;
''' "Premium" per account (the premium account chosen, or all): loans, loan amount, premium;
''' "Premium Loan Type" the chosen premium account per loan type;
''' "Premium Monthly" the chosen premium account per month of release;
''' "Premium Refund" the premium refunded (debited) on the proceeds of reloans, per month.
''' </summary>
Public Class frmReportL_LoanStatistics

    ''' <summary>
    ''' Set by the caller before Load. An unrecognised value gets the Loan Statistics caption and
    ''' query, but Load tests for the exact name, so it shows the account combo instead of loan
    ''' types.
    ''' </summary>
    Public ReportMode As String = "Loan Statistics"
    Public myDataSet As New dsLoanStatistics

    ''' <summary>
    ''' Only accounts used on some net-proceeds line are listed, sorted by their code - name text
    ''' (column 2).
    ''' </summary>
    Public Const SqlProceedAccounts As String = "SELECT DISTINCT g.idgl4 AS id, CONCAT(g.gl4_code, ' - ', g.gl4_name) AS name FROM trandet_netproceed tn JOIN gl4 g ON tn.idgl4=g.idgl4 ORDER BY 2"

    Private Sub frmReportL_LoanStatistics_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Select Case ReportMode
            Case "Other Payables" : Me.Text = "Other Payables"
            Case "Premium" : Me.Text = "Total Premium Report"
            Case "Premium Loan Type" : Me.Text = "Total Premium Report - with Loan Type"
            Case "Premium Monthly" : Me.Text = "Total Monthly Premium Report"
            Case "Premium Refund" : Me.Text = "Total Monthly Premium Refund Report"
            Case Else : Me.Text = "Loan Statistics"
        End Select
        LabelTitle.Text = Me.Text
        If ReportMode = "Loan Statistics" Then
            LabelFilter.Text = "Loan Type"
            ReportFillCombo(ComboBoxFilter, ReportSqlLoanTypes)
        Else
            ReportFillCombo(ComboBoxFilter, SqlProceedAccounts)
            ' Covers the four premium modes: Premium, Premium Loan Type, Premium Monthly and
            ' Premium Refund.
            If ReportMode.StartsWith("Premium") Then
                LabelFilter.Text = "Premium Account"
                ' The premium account is preselected by its name; the user may choose another.
                Dim dt As DataTable = CType(ComboBoxFilter.DataSource, DataTable)
                ' Starts at row 1, so row 0 is never chosen. ToUpper makes the match case-blind,
                ' and the first matching row wins; with no match the selection is left as
                ' ReportFillCombo set it.
                For i As Integer = 1 To dt.Rows.Count - 1
                    Dim name As String = dt.Rows(i)("name").ToString.ToUpper
                    If name.Contains("PREMIUM") OrElse name.Contains("INSURANCE") Then
                        ComboBoxFilter.SelectedIndex = i
                        Exit For
                    End If
                Next
            End If
        End If
        ReportFillCombo(ComboBoxFilter2, ReportSqlProjects)
        ' The period defaults to the current calendar month.
        DateTimePickerFrom.Value = New Date(Today.Year, Today.Month, 1)
        DateTimePickerTo.Value = New Date(Today.Year, Today.Month, Date.DaysInMonth(Today.Year, Today.Month))
    End Sub

    ''' <summary>
    ''' Returns the data set as well as filling the field, so callers can use the result directly.
    ''' </summary>
    Public Function FillReport(ByVal date_from As Date, ByVal date_to As Date, ByVal idfilter As String, ByVal idproject As String) As dsLoanStatistics
        myDataSet.LoanStatistics.Clear()
        ' Conditions shared by every mode: posted, not cancelled, granted within the inclusive
        ' range, and in the chosen project unless @idproject is '0'.
        Dim loans As String = " l.posted='1' AND l.cancelled='0' AND l.date_granted BETWEEN @date_from AND @date_to AND (@idproject='0' OR l.idproject=@idproject) "
        ' One row per loan and deduction account: the loan's amount and the net amount deducted.
        Dim per_loan As String = "SELECT tn.idgl4, tn.idloan, l.idgl4 AS loan_idgl4, l.date_granted, l.loan_amount," &
            " SUM(tn.credit - tn.debit) AS amount, SUM(tn.debit) AS refund" &
            " FROM trandet_netproceed tn JOIN loan l ON tn.idloan=l.idloan JOIN gl4 ga ON tn.idgl4=ga.idgl4" &
            " WHERE" & loans & " AND (@idfilter='0' OR tn.idgl4=@idfilter) {0}" &
            " GROUP BY tn.idgl4, tn.idloan"
        ' Except Loan Statistics, each mode wraps per_loan as derived table x, putting its extra
        ' conditions at the {0} slot, then groups x by account, loan type or month. Because x has
        ' one row per loan and account, COUNT(*) counts those pairs.
        Dim sql As String
        Select Case ReportMode
            Case "Other Payables"
                ' The NOT EXISTS fetches the loan's own account row and excludes its interest and
                ' service columns (plain and _dim). HAVING drops accounts whose net deduction sums
                ' to zero, and service_fee here carries the amount deducted.
                sql = "SELECT CAST(g.idgl4 AS CHAR) AS idgl4, g.gl4_name, COUNT(*) AS number_avail, IFNULL(SUM(x.loan_amount), 0) AS principal, IFNULL(SUM(x.amount), 0) AS service_fee" &
                    " FROM (" & String.Format(per_loan, " AND tn.idaccount_register IS NULL AND tn.idloan_previous IS NULL AND ga.debit=0 AND NOT EXISTS (SELECT 1 FROM gl4 lg WHERE lg.idgl4=l.idgl4 AND tn.idgl4 IN (lg.interest, lg.interest_dim, lg.service, lg.service_dim))") & ") x" &
                    " JOIN gl4 g ON x.idgl4=g.idgl4 GROUP BY g.idgl4 HAVING service_fee <> 0 ORDER BY g.gl4_code"
            Case "Premium"
                sql = "SELECT CAST(g.idgl4 AS CHAR) AS idgl4, g.gl4_name, COUNT(*) AS number_avail, IFNULL(SUM(x.loan_amount), 0) AS principal, IFNULL(SUM(x.amount), 0) AS service_fee" &
                    " FROM (" & String.Format(per_loan, "") & ") x JOIN gl4 g ON x.idgl4=g.idgl4 GROUP BY g.idgl4 ORDER BY g.gl4_code"
            Case "Premium Loan Type"
                sql = "SELECT CAST(g.idgl4 AS CHAR) AS idgl4, g.gl4_name, COUNT(*) AS number_avail, IFNULL(SUM(x.loan_amount), 0) AS principal, IFNULL(SUM(x.amount), 0) AS service_fee" &
                    " FROM (" & String.Format(per_loan, "") & ") x JOIN gl4 g ON x.loan_idgl4=g.idgl4 GROUP BY g.idgl4 ORDER BY g.gl4_code"
            Case "Premium Monthly"
                ' The 'YYYY-MM' key goes into idgl4, so ORDER BY 1 sorts months in time order;
                ' gl4_name carries the readable month.
                sql = "SELECT DATE_FORMAT(x.date_granted, '%Y-%m') AS idgl4, DATE_FORMAT(x.date_granted, '%M %Y') AS gl4_name, COUNT(*) AS number_avail, IFNULL(SUM(x.loan_amount), 0) AS principal, IFNULL(SUM(x.amount), 0) AS service_fee" &
                    " FROM (" & String.Format(per_loan, "") & ") x GROUP BY DATE_FORMAT(x.date_granted, '%Y-%m') ORDER BY 1"
            Case "Premium Refund"
                ' Only lines with a debit are kept, and the debit side (refund) is summed, so
                ' service_fee holds refunded amounts.
                sql = "SELECT DATE_FORMAT(x.date_granted, '%Y-%m') AS idgl4, DATE_FORMAT(x.date_granted, '%M %Y') AS gl4_name, COUNT(*) AS number_avail, IFNULL(SUM(x.loan_amount), 0) AS principal, IFNULL(SUM(x.refund), 0) AS service_fee" &
                    " FROM (" & String.Format(per_loan, " AND tn.debit > 0") & ") x GROUP BY DATE_FORMAT(x.date_granted, '%Y-%m') ORDER BY 1"
            Case Else
                ' Reads loans directly, one row each, grouped by the loan's account. Here
                ' @idfilter is a loan type id, and service_fee is the loan's own column.
                sql = "SELECT CAST(g.idgl4 AS CHAR) AS idgl4, g.gl4_name, COUNT(*) AS number_avail, IFNULL(SUM(l.loan_amount), 0) AS principal, IFNULL(SUM(l.service_fee), 0) AS service_fee" &
                    " FROM loan l JOIN gl4 g ON l.idgl4=g.idgl4 WHERE" & loans & " AND (@idfilter='0' OR l.idgl4=@idfilter)" &
                    " GROUP BY g.idgl4 ORDER BY g.gl4_code"
        End Select
        ' All four parameters are passed in every mode; @idfilter '0' turns the account or
        ' loan-type filter off.
        ReportFill(myDataSet.LoanStatistics, sql, "@date_from", date_from.Date, "@date_to", date_to.Date, "@idfilter", idfilter, "@idproject", idproject)
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            ' A reversed range would make BETWEEN match nothing, so it is rejected before any
            ' query runs.
            If DateTimePickerTo.Value.Date < DateTimePickerFrom.Value.Date Then
                MsgBox("The period end is before its start.", MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerFrom.Value, DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter), ReportComboValue(ComboBoxFilter2))
            ' All three totals come from the filled table, so they follow whatever rows the chosen
            ' mode produced.
            Dim total_number As Decimal = ReportSum(myDataSet.LoanStatistics, "number_avail")
            Dim total_principal As Decimal = ReportSum(myDataSet.LoanStatistics, "principal")
            Dim total_charge As Decimal = ReportSum(myDataSet.LoanStatistics, "service_fee")
            ' The label for the third total follows the mode: service fee, deducted amount,
            ' refund, or premium for the three other premium modes.
            LabelTotals.Text = "Loans: " & total_number & "   Amount: " & Format(total_principal, "#,##0.00") & "   " &
                If(ReportMode = "Loan Statistics", "Service Fee", If(ReportMode = "Other Payables", "Deducted", If(ReportMode = "Premium Refund", "Refund", "Premium"))) & ": " & Format(total_charge, "#,##0.00")
            ' The Account parameter is blank for Loan Statistics, where the combo holds a loan
            ' type; otherwise it shows the chosen combo text.
            ReportShow(ReportViewer1, "PririBex.ReportLoanStatistics.rdlc", Me.Text, "dsLoanStatistics_LoanStatistics", myDataSet.LoanStatistics,
                "ReportTitle", Me.Text, "DateRange", Format(DateTimePickerFrom.Value, "MMMM dd, yyyy") & " - " & Format(DateTimePickerTo.Value, "MMMM dd, yyyy"),
                "Account", If(ReportMode = "Loan Statistics", "", ComboBoxFilter.Text))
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
