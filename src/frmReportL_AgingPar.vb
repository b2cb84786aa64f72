' Builds the portfolio-at-risk and receivable-analysis reports from the loan list that
' frmReportL_Aging.LoanAgingList computes. FillReport takes the detail and summary tables that
' ReportMode selects and writes one detail row per loan through SetValue. Because SetValue skips
' columns a table lacks, the same code fills both dataset shapes. FillReport also adds each loan
' into one summary row per loan type. RefreshReport then sums the summary table for the label, the
' PAR rate and the report parameters. DetailTable and SummaryTable follow ReportMode each time
' they are read, so the mode must stay the same between filling and showing.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Portfolio at risk as of a day: each posted loan with a balance, set against its schedule
''' (frmReportL_Aging.LoanAgingList): scheduled balance, arrears (past due) and number of unpaid
''' installments, with the arrears ("past_") and the whole balance of a loan in arrears ("par_")
''' put in the column of the oldest unpaid installment's age (1-30 days, 31-60, 61-180, 181-365,
''' 1-12 months, over 12 months; past maturity). LoanSummary totals them per loan type with the
''' number of male and female borrowers. ReportMode: "PAR" all loans (dsAgingPar2); "PAR 2" only
''' the loans at risk (dsAgingPar2); "ARA" accounts receivable analysis (dsAgingPar2); "ARA
''' Address" the same with the borrower's address, contact numbers, branch, interest paid and last
''' payment (dsAgingParWithAddress).
''' </summary>
Public Class frmReportL_AgingPar

    ''' <summary>
    ''' "ARA Address" switches to the address dataset, "PAR 2" keeps only loans in arrears, and an
    ''' "ARA" prefix picks the ARA layout.
    ''' </summary>
    Public ReportMode As String = "PAR"
    Public myDataSet As New dsAgingPar2
    ''' <summary>
    ''' Only one of the two datasets is filled per run: the one ReportMode selects.
    ''' </summary>
    Public myDataSetAddress As New dsAgingParWithAddress

    Private Sub frmReportL_AgingPar_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Select Case ReportMode
            Case "PAR 2" : Me.Text = "Aging of Loans - PAR 2"
            Case "ARA" : Me.Text = "Accounts Receivable Analysis (ARA)"
            Case "ARA Address" : Me.Text = "Accounts Receivable Analysis with Address"
            Case Else : Me.Text = "Aging of Loans - PAR"
        End Select
        LabelTitle.Text = Me.Text
        LabelFrom.Visible = False
        DateTimePickerFrom.Visible = False
        ReportFillCombo(ComboBoxFilter, ReportSqlLoanTypes)
        ReportFillCombo(ComboBoxFilter2, ReportSqlProjects)
        DateTimePickerTo.Value = Today
    End Sub

    ''' <summary>The AgingPAR and LoanSummary tables this variant fills.</summary>
    Public ReadOnly Property DetailTable() As DataTable
        Get
            If ReportMode = "ARA Address" Then Return myDataSetAddress.AgingPAR
            Return myDataSet.AgingPAR
        End Get
    End Property

    Public ReadOnly Property SummaryTable() As DataTable
        Get
            If ReportMode = "ARA Address" Then Return myDataSetAddress.LoanSummary
            Return myDataSet.LoanSummary
        End Get
    End Property

    ''' <summary>
    ''' Writes only when the column exists, so a field the selected table lacks is left out without
    ''' error.
    ''' </summary>
    Private Shared Sub SetValue(ByVal row As DataRow, ByVal column As String, ByVal value As Object)
        If row.Table.Columns.Contains(column) Then row(column) = value
    End Sub

    Public Sub FillReport(ByVal date_to As Date, ByVal idgl4 As String, ByVal idproject As String)
        Dim detail As DataTable = DetailTable
        Dim summary As DataTable = SummaryTable
        detail.Clear()
        summary.Clear()
        ' The list holds posted, uncancelled loans granted by the day with a balance above zero.
        For Each la As frmReportL_Aging.LoanAging In frmReportL_Aging.LoanAgingList(date_to, idgl4, idproject)
            If ReportMode = "PAR 2" AndAlso la.Arrears <= 0 Then Continue For
            Dim r As DataRow = la.Row
            Dim n As DataRow = detail.NewRow
            ' PAR counts the whole balance of any loan in arrears. A balance of 10,000 with 1,200
            ' past due puts 1,200 in the past_ columns and 10,000 in the par_ columns.
            Dim par As Decimal = If(la.Arrears > 0, la.Balance, 0D)
            ' Matured means maturity strictly before the day, so a loan maturing on the day does
            ' not fill PastDue.
            Dim matured As Boolean = Not IsDBNull(r("maturity")) AndAlso CDate(r("maturity")) < date_to.Date
            ' This is the age of the oldest unpaid installment, and all of the loan's arrears are
            ' bucketed by it.
            Dim d As Integer = la.DaysPast
            Dim buckets() As String = {"1_30days", "1_2Mos", "3_6Mos", "7_12Mos", "1_12mos", "over12mos", "PastDue"}
            ' Every bucket the table has starts at zero, so unused buckets show 0 rather than
            ' null.
            For Each b As String In buckets
                SetValue(n, "past_" & b, 0D)
                SetValue(n, "par_" & b, 0D)
            Next
            If la.Arrears > 0 Then
                Dim b1 As String
                ' Up to 365 days, a loan lands in two series at once: one of 1-30, 31-60, 61-180
                ' or 181-365 days, plus the 1-12 months column. At 75 days it goes to 3_6Mos and
                ' 1_12mos, and at 400 days only to over12mos. An age of 0 counts as 1-30.
                If d <= 30 Then
                    b1 = "1_30days"
                ElseIf d <= 60 Then
                    b1 = "1_2Mos"
                ElseIf d <= 180 Then
                    b1 = "3_6Mos"
                Else
                    b1 = "7_12Mos"
                End If
                Dim b2 As String = If(d <= 365, "1_12mos", "over12mos")
                If d > 365 Then b1 = ""
                If b1 <> "" Then SetValue(n, "past_" & b1, la.Arrears) : SetValue(n, "par_" & b1, par)
                SetValue(n, "past_" & b2, la.Arrears)
                SetValue(n, "par_" & b2, par)
                ' Matured loans in arrears also fill the PastDue pair, on top of their age
                ' buckets.
                If matured Then SetValue(n, "past_PastDue", la.Arrears) : SetValue(n, "par_PastDue", par)
            End If
            SetValue(n, "client_code", r("client_code").ToString)
            SetValue(n, "account_name", r("account_name").ToString)
            SetValue(n, "type_loan", r("gl4_name").ToString)
            SetValue(n, "loan_amount", frmReportL_Aging.Dec(r("loan_amount")))
            SetValue(n, "date_granted", frmReportL_Aging.DateText(r("date_granted")))
            SetValue(n, "maturity", frmReportL_Aging.DateText(r("maturity")))
            SetValue(n, "terms", (r("terms").ToString & " " & r("terms_type").ToString).Trim)
            SetValue(n, "mode_payment", r("mode_payment").ToString)
            SetValue(n, "amortization", Format(frmReportL_Aging.Dec(r("amortization")), "#,##0.00"))
            Dim payments As Integer = If(IsDBNull(r("numberpayment")), 0, CInt(r("numberpayment")))
            ' Interest per payment, rounded to cents: 1,200 over 12 payments gives 100. A null or
            ' zero payment count gives 0 instead of dividing.
            SetValue(n, "interest_amort", If(payments > 0, Math.Round(frmReportL_Aging.Dec(r("interest")) / payments, 2), 0D))
            SetValue(n, "current_balance", la.Balance)
            SetValue(n, "scheduled_balance", la.ScheduledBalance)
            SetValue(n, "number_paid", frmReportL_Aging.Dec(r("number_paid")))
            SetValue(n, "amount_paid", frmReportL_Aging.Dec(r("amount_paid")))
            ' Counts the unpaid items, including any remainder dated at maturity or at the day.
            SetValue(n, "number_arrears", CDec(la.Items.Count))
            SetValue(n, "dlq", If(la.Arrears > 0, "Y", ""))
            SetValue(n, "collector", r("collector").ToString)
            SetValue(n, "loan_ref", r("doc_num").ToString)
            ' Blank parts are dropped so no stray commas appear: an empty street with a town and
            ' city gives "town, city".
            SetValue(n, "address", String.Join(", ", New String() {r("street").ToString, r("town").ToString, r("city").ToString}.Where(Function(x) x.Trim <> "")))
            SetValue(n, "contactno", r("telephonehome").ToString)
            SetValue(n, "mobileno", r("mobilephone").ToString)
            SetValue(n, "client_branch", r("client_branch").ToString)
            SetValue(n, "interest_paid", frmReportL_Aging.Dec(r("interest_paid")))
            SetValue(n, "last_payment_amount", frmReportL_Aging.Dec(r("last_payment_amount")))
            SetValue(n, "last_payment_date", frmReportL_Aging.DateText(r("last_payment_date")))
            detail.Rows.Add(n)

            Dim s As DataRow = Nothing
            ' Finds the loan type's row by linear search. A new type gets a row with every total
            ' at zero so that the additions below start from a number.
            For Each found As DataRow In summary.Rows
                If found("idgl4").ToString = r("idgl4").ToString Then s = found : Exit For
            Next
            If s Is Nothing Then
                s = summary.NewRow
                s("idgl4") = r("idgl4").ToString
                s("gl4_code") = r("gl4_code").ToString
                s("gl4_name") = r("gl4_name").ToString
                For Each c As String In New String() {"total_loan", "total_current", "total_arrears", "total_dlq", "total_par", "male", "female"}
                    s(c) = 0D
                Next
                summary.Rows.Add(s)
            End If
            s("total_loan") = CDec(s("total_loan")) + frmReportL_Aging.Dec(r("loan_amount"))
            s("total_current") = CDec(s("total_current")) + la.Balance
            s("total_arrears") = CDec(s("total_arrears")) + la.Arrears
            ' Counts loans in arrears, one per loan.
            If la.Arrears > 0 Then s("total_dlq") = CDec(s("total_dlq")) + 1
            s("total_par") = CDec(s("total_par")) + par
            ' Gender is read by its first letter after trimming and upper-casing, and any other
            ' value counts as neither.
            Dim gender As String = r("gender").ToString.Trim.ToUpper
            If gender.StartsWith("M") Then s("male") = CDec(s("male")) + 1
            If gender.StartsWith("F") Then s("female") = CDec(s("female")) + 1
        Next
    End Sub

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter), ReportComboValue(ComboBoxFilter2))
            ' The totals come from the summary table, which holds exactly the loans written to the
            ' detail table.
            Dim total_balance As Decimal = ReportSum(SummaryTable, "total_current")
            Dim total_par As Decimal = ReportSum(SummaryTable, "total_par")
            Dim total_arrears As Decimal = ReportSum(SummaryTable, "total_arrears")
            ' Percentage of the balance at risk, rounded to two places: 25,000 of 200,000 gives
            ' 12.50. A zero balance gives 0.
            Dim par_rate As Decimal = If(total_balance <> 0, Math.Round(total_par / total_balance * 100, 2), 0D)
            LabelTotals.Text = "Loans: " & DetailTable.Rows.Count & "   Balance: " & Format(total_balance, "#,##0.00") &
                "   Arrears: " & Format(total_arrears, "#,##0.00") & "   PAR: " & Format(total_par, "#,##0.00") & " (" & par_rate & "%)"
            Dim ds_name As String = If(ReportMode = "ARA Address", "dsAgingParWithAddress", "dsAgingPar2")
            ' "ARA" and "ARA Address" share the ARA layout, and the other modes use the AgingPar
            ' layout.
            ReportShowTables(ReportViewer1, "PririBex.Report" & If(ReportMode.StartsWith("ARA"), "ARA", "AgingPar") & ".rdlc", Me.Text,
                New String() {ds_name & "_AgingPAR", ds_name & "_LoanSummary"},
                New DataTable() {DetailTable, SummaryTable},
                New String() {"ReportTitle", Me.Text, "DateAsOf", Format(DateTimePickerTo.Value, "MMMM dd, yyyy"),
                              "TotalBalance", total_balance.ToString, "TotalPAR", total_par.ToString, "PARRate", par_rate.ToString})
        Catch ex As Exception
            ' Errors from filling or showing appear as a message, and the cursor is restored
            ' either way.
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
