Imports Microsoft.Reporting.WinForms

''' <summary>
''' Aging of loans receivable as of a day (dsAging: Aging, Summary_Aging). Each posted loan with a
''' balance (its loan account's posted debits less credits up to the day) is set against its
''' amortization schedule (amort): what the schedule says should be left by the day is the
''' scheduled balance, what is left above it is past due, split into the unpaid installments, each
''' aged from its due date. After maturity the whole balance is past due. ReportMode:
''' "1" the past due amount in one column by the age of the oldest unpaid installment;
''' "2" the balance of matured loans by the days since maturity;
''' "3" each unpaid installment in the column of its own age;
''' "One Day" as "3", only the loans with an installment (or maturity) due on the day.
''' Columns: 1-30, 31-60, 61-90 and over 90 days.
''' </summary>
Public Class frmReportL_Aging

    Public ReportMode As String = "1"
    Public myDataSet As New dsAging

    ''' <summary>A loan with a balance, set against its schedule as of a day.</summary>
    Public Class LoanAging
        Public Row As DataRow
        Public Balance As Decimal
        Public ScheduledBalance As Decimal
        Public Arrears As Decimal
        ''' <summary>Days since the oldest unpaid installment fell due (0 when none).</summary>
        Public DaysPast As Integer
        ''' <summary>Unpaid installments: due date and amount, oldest first.</summary>
        Public Items As New List(Of KeyValuePair(Of Date, Decimal))
        Public DueOnDay As Boolean
    End Class

    Private Sub frmReportL_Aging_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Select Case ReportMode
            Case "2" : Me.Text = "Aging of Receivables 2"
            Case "3" : Me.Text = "Aging of Receivables 3"
            Case "One Day" : Me.Text = "Accounts Rec - One Day"
            Case Else : Me.Text = "Aging of Receivables"
        End Select
        LabelTitle.Text = Me.Text
        LabelFrom.Visible = False
        DateTimePickerFrom.Visible = False
        ReportFillCombo(ComboBoxFilter, ReportSqlLoanTypes)
        ReportFillCombo(ComboBoxFilter2, ReportSqlProjects)
        DateTimePickerTo.Value = Today
    End Sub

    ''' <summary>
    ''' The posted, not cancelled loans granted by date_to whose balance as of date_to is above
    ''' zero, with client, type, collector and payment figures, each set against its schedule.
    ''' idgl4 / idproject "0" means all.
    ''' </summary>
    Public Shared Function LoanAgingList(ByVal date_to As Date, ByVal idgl4 As String, ByVal idproject As String) As List(Of LoanAging)
        Dim entries As String = " FROM trandet td JOIN trandet_loan tl ON td.idtrandet=tl.idtrandet JOIN tran t ON td.idtran=t.idtran" &
            " WHERE tl.idloan=l.idloan AND t.posted='1' AND t.cancelled='0' AND t.doc_date <= @date_to"
        Dim loans As New DataTable
        ReportFill(loans,
            "SELECT l.idloan, l.idgl4, c.client_code, c.account_name, IFNULL(gd.gender, c.gender) AS gender," &
            " c.street, c.town, c.city, c.telephonehome, c.mobilephone," &
            " (SELECT cb.client_branch FROM client_branch cb WHERE cb.idclient_branch=c.idclient_branch LIMIT 1) AS client_branch," &
            " (SELECT CONCAT(co.surname, ', ', co.firstname) FROM collector co WHERE co.idcollector=c.idcollector LIMIT 1) AS collector," &
            " g.gl4_code, g.gl4_name, l.loan_amount, l.total_loan_amount, l.date_granted, l.maturity, l.interest_rate," &
            " l.principal, l.interest, l.service_fee, l.terms, l.terms_type, l.numberpayment, l.amortization," &
            " (SELECT m.modepayment FROM modepayment m WHERE m.idmodepayment=l.idmodepayment LIMIT 1) AS mode_payment," &
            " dn.doc_num, l.posted, l.diminishing, l.restructured, l.closed," &
            " (SELECT IFNULL(SUM(td.debit - td.credit), 0)" & entries & " AND td.idgl4=l.idgl4) AS balance," &
            " (SELECT IFNULL(SUM(td.credit), 0)" & entries & " AND td.idgl4=l.idgl4 AND td.credit > 0) AS amount_paid," &
            " (SELECT COUNT(*)" & entries & " AND td.idgl4=l.idgl4 AND td.credit > 0) AS number_paid," &
            " (SELECT IFNULL(SUM(td.credit), 0)" & entries & " AND td.idgl4 IN (g.interest, g.interest_dim)) AS interest_paid," &
            " (SELECT MAX(t.doc_date)" & entries & " AND td.idgl4=l.idgl4 AND td.credit > 0) AS last_payment_date," &
            " (SELECT td.credit" & entries & " AND td.idgl4=l.idgl4 AND td.credit > 0 ORDER BY t.doc_date DESC, td.idtrandet DESC LIMIT 1) AS last_payment_amount" &
            " FROM loan l LEFT JOIN client c ON l.idclient=c.idclient LEFT JOIN gender gd ON c.idgender=gd.idgender" &
            " LEFT JOIN gl4 g ON l.idgl4=g.idgl4 LEFT JOIN doc_num dn ON l.iddoc_num=dn.iddoc_num" &
            " WHERE l.posted='1' AND l.cancelled='0' AND l.date_granted <= @date_to" &
            " AND (@idgl4='0' OR l.idgl4=@idgl4) AND (@idproject='0' OR l.idproject=@idproject)" &
            " HAVING balance > 0 ORDER BY g.gl4_code, c.account_name, l.date_granted",
            "@date_to", date_to.Date, "@idgl4", idgl4, "@idproject", idproject)

        Dim schedule As New DataTable
        ReportFill(schedule,
            "SELECT a.idloan, a.pay_order, a.date_payment, a.balance FROM amort a JOIN loan l ON a.idloan=l.idloan" &
            " WHERE l.posted='1' AND l.cancelled='0' AND l.date_granted <= @date_to AND a.date_payment <= @date_to" &
            " AND (@idgl4='0' OR l.idgl4=@idgl4) AND (@idproject='0' OR l.idproject=@idproject)" &
            " ORDER BY a.idloan, a.pay_order",
            "@date_to", date_to.Date, "@idgl4", idgl4, "@idproject", idproject)
        Dim by_loan As New Dictionary(Of String, List(Of DataRow))
        For Each s As DataRow In schedule.Rows
            Dim key As String = s("idloan").ToString
            If Not by_loan.ContainsKey(key) Then by_loan(key) = New List(Of DataRow)
            by_loan(key).Add(s)
        Next

        Dim list As New List(Of LoanAging)
        For Each r As DataRow In loans.Rows
            Dim rows As List(Of DataRow) = Nothing
            If Not by_loan.TryGetValue(r("idloan").ToString, rows) Then rows = New List(Of DataRow)
            list.Add(AgeLoan(r, rows, date_to.Date))
        Next
        Return list
    End Function

    ''' <summary>
    ''' Sets one loan against its schedule rows due by date_to (pay_order 0 is the loan amount at
    ''' release). An installment is unpaid for the part of it that the balance still holds.
    ''' </summary>
    Public Shared Function AgeLoan(ByVal r As DataRow, ByVal schedule_rows As List(Of DataRow), ByVal date_to As Date) As LoanAging
        Dim la As New LoanAging
        la.Row = r
        la.Balance = Dec(r("balance"))
        Dim maturity As Date = If(IsDBNull(r("maturity")), Date.MaxValue, CDate(r("maturity")))

        Dim previous As Decimal = Dec(r("loan_amount"))
        Dim scheduled As Decimal = la.Balance
        For Each s As DataRow In schedule_rows
            Dim due_balance As Decimal = Math.Round(Dec(s("balance")), 2)
            If CInt(s("pay_order")) = 0 Then
                previous = due_balance
                Continue For
            End If
            Dim due_date As Date = CDate(s("date_payment"))
            If due_date = date_to Then la.DueOnDay = True
            scheduled = due_balance
            Dim unpaid As Decimal = Math.Min(previous, la.Balance) - due_balance
            If unpaid > 0 Then la.Items.Add(New KeyValuePair(Of Date, Decimal)(due_date, unpaid))
            previous = due_balance
        Next
        If maturity = date_to Then la.DueOnDay = True
        If maturity < date_to Then scheduled = 0
        If scheduled > la.Balance Then scheduled = la.Balance
        la.ScheduledBalance = scheduled
        la.Arrears = la.Balance - scheduled

        ' What the installments do not account for (matured without a schedule, or a schedule that
        ' ends above zero) is due from maturity.
        Dim listed As Decimal = 0
        For Each item As KeyValuePair(Of Date, Decimal) In la.Items
            listed += item.Value
        Next
        If la.Arrears - listed > 0 Then
            la.Items.Add(New KeyValuePair(Of Date, Decimal)(If(maturity < date_to, maturity, date_to), la.Arrears - listed))
            la.Items.Sort(Function(a, b) a.Key.CompareTo(b.Key))
        End If
        If la.Items.Count > 0 Then la.DaysPast = CInt((date_to - la.Items(0).Key).TotalDays)
        Return la
    End Function

    Public Shared Function Dec(ByVal value As Object) As Decimal
        If value Is Nothing OrElse IsDBNull(value) Then Return 0D
        Return CDec(value)
    End Function

    Public Shared Function DateText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return Format(CDate(value), "yyyy-MM-dd")
    End Function

    ''' <summary>Column of an age in days: 0 for 1-30 (and not yet due), 1 for 31-60, 2 for 61-90, 3 over 90.</summary>
    Public Shared Function AgeColumn(ByVal days As Integer) As Integer
        If days <= 30 Then Return 0
        If days <= 60 Then Return 1
        If days <= 90 Then Return 2
        Return 3
    End Function

    Public Function FillReport(ByVal date_to As Date, ByVal idgl4 As String, ByVal idproject As String) As dsAging
        myDataSet.Aging.Clear()
        myDataSet.Summary_Aging.Clear()
        For Each la As LoanAging In LoanAgingList(date_to, idgl4, idproject)
            If ReportMode = "One Day" AndAlso Not la.DueOnDay Then Continue For
            Dim r As DataRow = la.Row
            Dim ages(3) As Decimal
            Dim past_due As Decimal = 0
            Select Case ReportMode
                Case "2"
                    If Not IsDBNull(r("maturity")) AndAlso CDate(r("maturity")) < date_to.Date Then
                        past_due = la.Balance
                        ages(AgeColumn(CInt((date_to.Date - CDate(r("maturity"))).TotalDays))) += la.Balance
                    End If
                Case "3", "One Day"
                    past_due = la.Arrears
                    For Each item As KeyValuePair(Of Date, Decimal) In la.Items
                        ages(AgeColumn(CInt((date_to.Date - item.Key).TotalDays))) += item.Value
                    Next
                Case Else
                    past_due = la.Arrears
                    If la.Arrears > 0 Then ages(AgeColumn(la.DaysPast)) += la.Arrears
            End Select

            Dim n As dsAging.AgingRow = myDataSet.Aging.NewAgingRow
            n.code = r("client_code").ToString
            n.name = r("account_name").ToString
            n.gender = r("gender").ToString
            n.gl4_code = r("gl4_code").ToString
            n.gl4_name = r("gl4_name").ToString
            n.loan_amount = Dec(r("loan_amount"))
            n.date_granted = DateText(r("date_granted"))
            n.maturity = DateText(r("maturity"))
            n.interest_rate = r("interest_rate").ToString
            n.principal = la.Balance
            n.interest = Format(Dec(r("interest")), "0.00")
            n.service_fee = Format(Dec(r("service_fee")), "0.00")
            n.terms = (r("terms").ToString & " " & r("terms_type").ToString).Trim
            n.doc_num = r("doc_num").ToString
            n.posted = Not IsDBNull(r("posted")) AndAlso CBool(r("posted"))
            n.age_30 = ages(0)
            n.age_60 = ages(1)
            n.age_90 = ages(2)
            n.age_over = ages(3)
            n.passed_due = past_due
            n.delq = If(past_due > 0, "Y", "")
            n.closed_loan = If(Not IsDBNull(r("closed")) AndAlso CBool(r("closed")), "Y", "")
            n.restructured = If(Not IsDBNull(r("restructured")) AndAlso CBool(r("restructured")), "Y", "")
            n.diminishing = Not IsDBNull(r("diminishing")) AndAlso CBool(r("diminishing"))
            myDataSet.Aging.AddAgingRow(n)

            Dim s As dsAging.Summary_AgingRow = Nothing
            For Each found As dsAging.Summary_AgingRow In myDataSet.Summary_Aging
                If found.gl4_code = n.gl4_code Then s = found : Exit For
            Next
            If s Is Nothing Then
                s = myDataSet.Summary_Aging.AddSummary_AgingRow(n.gl4_code, n.gl4_name, 0, 0, 0, 0, 0, 0, 0, 0)
            End If
            s.loan_amount += n.loan_amount
            s.principal += n.principal
            s.interest += Dec(r("interest"))
            s.age_30 += n.age_30
            s.age_60 += n.age_60
            s.age_90 += n.age_90
            s.age_over += n.age_over
            s.passed_due += n.passed_due
        Next
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter), ReportComboValue(ComboBoxFilter2))
            Dim total_balance As Decimal = ReportSum(myDataSet.Aging, "principal")
            Dim total_past As Decimal = ReportSum(myDataSet.Aging, "passed_due")
            LabelTotals.Text = "Loans: " & myDataSet.Aging.Rows.Count & "   Balance: " & Format(total_balance, "#,##0.00") & "   Past Due: " & Format(total_past, "#,##0.00")
            ReportShowTables(ReportViewer1, "PririBex.ReportAging.rdlc", Me.Text,
                New String() {"dsAging_Aging", "dsAging_Summary_Aging"},
                New DataTable() {myDataSet.Aging, myDataSet.Summary_Aging},
                New String() {"ReportTitle", Me.Text, "DateAsOf", Format(DateTimePickerTo.Value, "MMMM dd, yyyy"),
                              "TotalBalance", total_balance.ToString, "TotalPastDue", total_past.ToString})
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
