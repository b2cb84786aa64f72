' Tests the report menu of the main window against a small ledger that EnsureData writes once per
' process and keeps in the shared fields, which every test starts by calling. NewGL, Move and
' Account build the chart entries, posted journal lines and account registers that the reports
' read. Each test opens a window, has Run click a menu item, set the dates and filters and press
' Refresh, and then compares the viewer's data tables and parameters with sums worked out from the
' seeded figures. Every test closes the child windows in Finally, so a failing assertion does not
' leave reports open for the next test.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Report menu: loans, aging, loan statistics and premiums, account balances and client lists,
''' opened from their menu items and refreshed; checks the rows and totals the viewer receives.
''' One project (made once below) keeps the figures apart from other tests' entries.
''' </summary>
Public Class ReportsLoansTests

    ''' <summary>
    ''' Holds the project id as text because Run assigns it straight to
    ''' ComboBoxFilter2.SelectedValue. It stays Nothing until EnsureData has run, and that is the
    ''' flag EnsureData tests to seed only once.
    ''' </summary>
    Private Shared Project As String
    Private Shared LoanA, LoanB, Savings, Share, Receivable, Premium, Cash As Integer
    Private Shared Client1, Client2, Loan1, Loan2 As Integer
    ''' <summary>
    ''' The report day used by most tests. On this day loan A's Dec 20 installment is 11 days past
    ''' due and loan B is past its Dec 10 2025 maturity.
    ''' </summary>
    Private Shared ReadOnly D As New Date(2026, 12, 31)

    ''' <summary>
    ''' Uses MySQL's LAST_INSERT_ID, which returns the auto-increment id of the last insert on the
    ''' connection. It must be called right after the insert whose id is wanted and before any other
    ''' insert.
    ''' </summary>
    Private Shared Function NewId() As Integer
        Return CInt(Scalar("SELECT LAST_INSERT_ID()"))
    End Function

    ''' <summary>
    ''' Builds a chain gl2 → gl3 → gl4 under the given gl1 id, with NewId linking each level to the
    ''' row just inserted. The gl4 row belongs to this project and is returned. The flag argument
    ''' names a gl4 column that gets set to 1: "account" by default, or "savings" or "share". debit
    ''' marks the account's normal side.
    ''' </summary>
    Private Shared Function NewGL(ByVal idgl1 As Integer, ByVal name As String, ByVal debit As Boolean, Optional ByVal flag As String = "account") As Integer
        Exec("INSERT INTO gl2 (idgl1, gl2_code, gl2_name) VALUES (@p0,@p1,@p2)", idgl1, Unique("L"), name)
        Exec("INSERT INTO gl3 (idgl2, gl3_code, gl3_code_level, gl3_name) VALUES (@p0,@p1,@p1,@p2)", NewId(), Unique("L"), name)
        ' The flag is placed into the column list as text, not passed as a parameter, so it must
        ' be a real column name.
        Exec("INSERT INTO gl4 (idproject, idgl3, gl4_code, gl4_name, debit, " & flag & ") VALUES (@p0,@p1,@p2,@p3,@p4,1)", Project, NewId(), Unique("L"), name, debit)
        Return NewId()
    End Function

    ''' <summary>A posted entry of amount (debit when positive) on the account, cash on the other side.</summary>
    Private Shared Sub Move(ByVal day As Date, ByVal idgl4 As Integer, ByVal amount As Decimal, ByVal idclient As Integer, ByVal link As String, ByVal id As Integer)
        ' The journal is posted and not cancelled, so the balance reports count it.
        Exec("INSERT INTO tran (idproject, iddoc_type, doc_date, posted, cancelled, idusers) VALUES (@p0,(SELECT iddoc_type FROM doc_type WHERE doc_type='JV'),@p1,1,0,1)", Project, day)
        Dim idtran As Integer = NewId()
        ' Math.Max splits the signed amount into two sides. For example, -1000 gives debit 0 and
        ' credit 1000 here, and the cash line below gets debit 1000 and credit 0, so every entry
        ' balances.
        Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES (@p0,@p1,@p2,@p3,@p4)", idtran, idgl4, idclient, Math.Max(amount, 0), Math.Max(-amount, 0))
        ' NewId here still returns the trandet id from the line above. The link must be written
        ' before the cash line, so only the account side is tied to the loan or register. "loan"
        ' writes trandet_loan.idloan; any other link writes trandet_<link>.idaccount_register.
        Exec("INSERT INTO trandet_" & link & " (idtrandet, id" & If(link = "loan", "loan", "account_register") & ") VALUES (@p0,@p1)", NewId(), id)
        Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES (@p0,@p1,@p2,@p3,@p4)", idtran, Cash, idclient, Math.Max(-amount, 0), Math.Max(amount, 0))
    End Sub

    Private Shared Sub Account(ByVal idclient As Integer, ByVal idgl4 As Integer, ByVal amount As Decimal)
        Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted) VALUES (@p0,@p1,@p2,1)", Project, idgl4, idclient)
        ' NewId is evaluated before Move runs its own inserts, so it passes the account_register
        ' id. The Nov 2 date is why the balance on Nov 1 is still zero.
        Move(#11/2/2026#, idgl4, amount, idclient, "account", NewId())
    End Sub

    ''' <summary>
    ''' Client 1 (male, born Dec 10, a member): loan A of 12,000 released Nov 5 2026, 1,000 paid
    ''' Dec 5, the Dec 20 installment unpaid; premium 120 less 20 refunded on its proceeds; savings
    ''' 1,000 and share capital 500. Client 2 (female, born Jun 15): loan B of 5,000 from 2025,
    ''' matured Dec 10 2025 with 3,000 left; savings 200 and a receivable (debit account) of 300.
    ''' </summary>
    Private Shared Sub EnsureData()
        ' EnsureAdmin runs on every call; only the seeding below is skipped once Project is set.
        EnsureAdmin()
        If Project IsNot Nothing Then Return
        Exec("INSERT INTO project (project_name) VALUES (@p0)", Unique("RLOANS "))
        Project = NewId().ToString
        ' Cash is created first because Move posts its offsetting line to it.
        Cash = NewGL(1, "RL CASH", True)
        LoanA = NewGL(1, "RL LOAN A", True)
        LoanB = NewGL(1, "RL LOAN B", True)
        Receivable = NewGL(1, "RL RECEIVABLE", True)
        Savings = NewGL(2, "RL SAVINGS", False, "savings")
        Premium = NewGL(2, "RL PREMIUM", False)
        Share = NewGL(3, "RL SHARE CAPITAL", False, "share")
        Exec("INSERT INTO client (idproject, client_code, account_name, gender, birthdate, membership, closed) VALUES (@p0,@p1,'RL ALPHA','MALE','1980-12-10','2020-01-01',0)", Project, Unique("RL"))
        Client1 = NewId()
        Exec("INSERT INTO client (idproject, client_code, account_name, gender, birthdate, closed) VALUES (@p0,@p1,'RL BETA','FEMALE','1990-06-15',0)", Project, Unique("RL"))
        Client2 = NewId()
        ' All loans share this statement: 12 monthly payments, no interest, and a service fee
        ' taken from @p5 (100 for loan A, 50 for loan B).
        Const loan_sql As String = "INSERT INTO loan (idproject, idclient, idgl4, loan_amount, amortization, numberpayment, interest, service_fee, terms, terms_type, date_granted, maturity, posted, cancelled) VALUES (@p0,@p1,@p2,@p3,@p4,12,0,@p5,12,'Months',@p6,@p7,1,0)"
        Exec(loan_sql, Project, Client1, LoanA, 12000, 1000, 100, #11/5/2026#, #11/5/2027#)
        Loan1 = NewId()
        Exec(loan_sql, Project, Client2, LoanB, 5000, 500, 50, #1/10/2025#, #12/10/2025#)
        Loan2 = NewId()
        ' Only loan A gets schedule rows, as pairs of pay order, date and balance after that
        ' payment. Going from 11,000 to 10,000 means 1,000 falls due on Dec 20. Loan B has no
        ' schedule, so reports that look at installment dates see only loan A.
        For Each a As Object() In {New Object() {0, #11/5/2026#, 12000}, New Object() {1, #12/5/2026#, 11000}, New Object() {2, #12/20/2026#, 10000}}
            Exec("INSERT INTO amort (idproject, idloan, pay_order, date_payment, balance) VALUES (@p0,@p1,@p2,@p3,@p4)", Project, Loan1, a(0), a(1), a(2))
        Next
        ' Loan balances are debit minus credit: loan A is 12,000 - 1,000 = 11,000 and loan B is
        ' 5,000 - 2,000 = 3,000, or 14,000 together after Dec 5 2026.
        Move(#11/5/2026#, LoanA, 12000, Client1, "loan", Loan1)
        Move(#12/5/2026#, LoanA, -1000, Client1, "loan", Loan1)
        Move(#1/10/2025#, LoanB, 5000, Client2, "loan", Loan2)
        Move(#6/10/2025#, LoanB, -2000, Client2, "loan", Loan2)
        ' Two proceeds rows on the premium account: a credit of 120 and a debit of 20. The premium
        ' reports therefore show the net 100 and the refund report shows 20.
        Exec("INSERT INTO trandet_netproceed (idloan, idgl4, idclient, debit, credit) VALUES (@p0,@p1,@p2,0,120), (@p0,@p1,@p2,20,0)", Loan1, Premium, Client1)
        ' Negative amounts credit the account. Savings are 1,000 + 200 = 1,200, share capital is
        ' 500, so credit accounts total 1,700. The receivable is a 300 debit.
        Account(Client1, Savings, -1000)
        Account(Client1, Share, -500)
        Account(Client2, Savings, -200)
        Account(Client2, Receivable, 300)
    End Sub

    ''' <summary>
    ''' Opens the report from its menu item, sets the dates, this project (and the first filter),
    ''' presses Refresh and returns what the viewer received. The report must show no message.
    ''' </summary>
    Private Shared Function Run(ByVal main As MDIParent1, ByVal item As String, ByVal caption As String, ByVal date_to As Date,
                                Optional ByVal date_from As Date = Nothing, Optional ByVal filter As Object = Nothing) As LocalReport
        ' Opens the report as a user would. The menu item is fetched from the main window by its
        ' field name.
        CType(Field(main, item), ToolStripMenuItem).PerformClick()
        ' Takes the last open child with this caption, because a test may open the same report
        ' several times before CloseChildren runs.
        Dim f As Form = main.MdiChildren.Last(Function(c) c.Text = caption)
        ' Nothing for a Date is Date.MinValue, so when no start date is given the form keeps its
        ' own From value.
        If date_from <> Nothing Then CType(Field(f, "DateTimePickerFrom"), DateTimePicker).Value = date_from
        CType(Field(f, "DateTimePickerTo"), DateTimePicker).Value = date_to
        CType(Field(f, "ComboBoxFilter2"), ComboBox).SelectedValue = Project
        ' The filter is compared as text. An integer gl4 id such as LoanA is converted with
        ' ToString, and a caller can pass "0" directly.
        If filter IsNot Nothing Then CType(Field(f, "ComboBoxFilter"), ComboBox).SelectedValue = filter.ToString
        ' Clearing first means the assertion below sees only what this Refresh reported.
        Messages.Clear()
        CType(Field(f, "ButtonRefresh"), Button).PerformClick()
        Assert.Equal("", MessagesText())
        Return CType(Field(f, "ReportViewer1"), ReportViewer).LocalReport
    End Function

    Private Shared Function Table(ByVal report As LocalReport, ByVal name As String) As DataTable
        ' Assumes the report bound a DataTable under this name. Any other source type fails the
        ' cast.
        Return CType(report.DataSources(name).Value, DataTable)
    End Function

    Private Shared Function Param(ByVal report As LocalReport, ByVal name As String) As Decimal
        ' Returns the first value of the named parameter as a Decimal. First throws if the report
        ' did not set that parameter.
        Return CDec(report.Parameters.First(Function(p) p.Name = name).Values(0))
    End Function

    <Fact>
    Public Sub MonthlyLoanReleasedListsTheLoansOfTheMonth()
        EnsureData()
        Dim main As MDIParent1 = MainWindow()
        Try
            ' Only loan A was released in November 2026, so exactly one row is expected. Loan B
            ' dates from 2025.
            Dim r As LocalReport = Run(main, "MonthlyLoanReleaseToolStripMenuItem", "Monthly Loan Released", #11/30/2026#, #11/1/2026#)
            Dim row As DataRow = Table(r, "dsMonthlyLoanReleased_MonthlyLoanReleased").Rows.Cast(Of DataRow).Single()
            Assert.Equal("RL ALPHA", row("name").ToString)
            Assert.Equal(12000D, CDec(row("balance")))
            Assert.Equal(12000D, ReportSum(Table(r, "dsMonthlyLoanReleased_LoanSummary"), "total_loan"))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub LoanBalanceReportsGiveEachLoansBalanceAsOfTheDay()
        EnsureData()
        Dim main As MDIParent1 = MainWindow()
        Try
            For Each item As String() In {New String() {"LoanPToolStripMenuItem", "Loan Balance - Per Type"},
                                          New String() {"LoanBalanceSummaryToolStripMenuItem", "Loan Balance - Summary"},
                                          New String() {"LoanBalanceMultiColumnsToolStripMenuItem", "Loan Balance - Multi-Columns"},
                                          New String() {"ScheduleOfLoansReceivableToolStripMenuItem1", "Schedule of Loans Receivable"},
                                          New String() {"ForwardBalanceToolStripMenuItem1", "Loan Balance"}}
                ' Each of these reports must give the same result on Dec 31: 11,000 + 3,000 =
                ' 14,000 over two loan rows, with the client's gender carried into the row.
                Dim r As LocalReport = Run(main, item(0), item(1), D)
                Assert.Equal(14000D, Param(r, "TotalBalance"))
                Assert.Equal(2, Table(r, "dsLoanCurrentBalance_LoanCurrentBalance").Rows.Count)
                Assert.Equal("FEMALE", Table(r, "dsLoanCurrentBalance_LoanCurrentBalance").Select("name = 'RL BETA'").Single()("gender").ToString)
            Next
            ' one loan type; an earlier day; no loan paid beyond its balance
            Assert.Equal(11000D, Param(Run(main, "LoanPToolStripMenuItem", "Loan Balance - Per Type", D, , LoanA), "TotalBalance"))
            ' On Nov 30 the Dec 5 payment is not yet counted, so the total is 12,000 + 3,000 =
            ' 15,000. Both loans appear with the "0" filter.
            Assert.Equal(15000D, Param(Run(main, "LoanPToolStripMenuItem", "Loan Balance - Per Type", #11/30/2026#, , "0"), "TotalBalance"))
            ' Neither loan has a balance below zero, so the over-payment report has no rows.
            Assert.Equal(0, Table(Run(main, "LoanBalanceOverPaymentToolStripMenuItem", "Loan Balance - Over Payment", D), "dsLoanCurrentBalance_LoanCurrentBalance").Rows.Count)
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub AgingPutsThePastDueAmountsInTheirAgeColumns()
        EnsureData()
        Dim main As MDIParent1 = MainWindow()
        Try
            ' 1: loan A's Dec 20 installment (11 days) and loan B matured a year ago
            Dim r As LocalReport = Run(main, "AgingOfReceivablesToolStripMenuItem", "Aging of Receivables", D)
            Dim t As DataTable = Table(r, "dsAging_Aging")
            ' The principal column carries both full balances, 11,000 + 3,000. Only the overdue
            ' parts go into the age columns: 1,000 that is 11 days late and 3,000 that is more
            ' than a year late.
            Assert.Equal(14000D, ReportSum(t, "principal"))
            Assert.Equal(1000D, ReportSum(t, "age_30"))
            Assert.Equal(3000D, ReportSum(t, "age_over"))
            Assert.Equal(4000D, Param(r, "TotalPastDue"))
            Assert.Equal(4000D, ReportSum(Table(r, "dsAging_Summary_Aging"), "passed_due"))
            ' 2: only matured loans, aged from maturity
            r = Run(main, "AgingOfReceivables2ToolStripMenuItem", "Aging of Receivables 2", D)
            Assert.Equal(3000D, Param(r, "TotalPastDue"))
            ' Loan A has not matured, so nothing lands in the 30-day column of this variant.
            Assert.Equal(0D, ReportSum(Table(r, "dsAging_Aging"), "age_30"))
            ' 3: each unpaid installment in its own column
            r = Run(main, "AgingOfReceivables3ToolStripMenuItem", "Aging of Receivables 3", D)
            Assert.Equal(1000D, ReportSum(Table(r, "dsAging_Aging"), "age_30"))
            ' one day: only loan A has an installment due on Dec 5
            t = Table(Run(main, "AccountsRecOneDayToolStripMenuItem", "Accounts Rec - One Day", #12/5/2026#), "dsAging_Aging")
            Assert.Equal("RL ALPHA", t.Rows.Cast(Of DataRow).Single()("name").ToString)
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub PortfolioAtRiskCountsOnlyLoansInArrears()
        EnsureData()
        Dim main As MDIParent1 = MainWindow()
        Try
            ' Dec 10: loan A is current, loan B is in arrears (its whole balance at risk)
            Dim r As LocalReport = Run(main, "ToolStripMenuItem2", "Aging of Loans - PAR", #12/10/2026#)
            Assert.Equal(2, Table(r, "dsAgingPar2_AgingPAR").Rows.Count)
            Assert.Equal(14000D, Param(r, "TotalBalance"))
            Assert.Equal(3000D, Param(r, "TotalPAR"))
            Dim s As DataTable = Table(r, "dsAgingPar2_LoanSummary")
            ' One male client and one female client are counted in the summary.
            Assert.Equal(1D, ReportSum(s, "male"))
            Assert.Equal(1D, ReportSum(s, "female"))
            r = Run(main, "ToolStripMenuItem5", "Aging of Loans - PAR 2", #12/10/2026#)
            ' The second PAR report lists only loans in arrears, leaving RL BETA alone.
            Assert.Equal("RL BETA", Table(r, "dsAgingPar2_AgingPAR").Rows.Cast(Of DataRow).Single()("account_name").ToString)
            r = Run(main, "AccountReceivableAnalysisToolStripMenuItem", "Accounts Receivable Analysis (ARA)", D)
            ' On Dec 31 both loans have an overdue amount, so both full balances are counted:
            ' 11,000 + 3,000.
            Assert.Equal(14000D, Param(r, "TotalPAR"))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub LoanStatisticsPayablesAndPremiumsOfTheMonth()
        EnsureData()
        Dim main As MDIParent1 = MainWindow()
        Try
            Dim nov1 As Date = #11/1/2026#, nov30 As Date = #11/30/2026#
            Dim row As DataRow = Table(Run(main, "LoanStatisticsToolStripMenuItem", "Loan Statistics", nov30, nov1), "dsLoanStatistics_LoanStatistics").Rows.Cast(Of DataRow).Single()
            ' In November one loan was granted, for 12,000, with a 100 service fee.
            Assert.Equal({1D, 12000D, 100D}, {CDec(row("number_avail")), CDec(row("principal")), CDec(row("service_fee"))})
            row = Table(Run(main, "OtherPayablesToolStripMenuItem", "Other Payables", nov30, nov1), "dsLoanStatistics_LoanStatistics").Rows.Cast(Of DataRow).Single()
            Assert.Equal(100D, CDec(row("service_fee")))
            ' a period that ends before it starts is refused
            Dim f As Form = main.MdiChildren.Single(Function(c) c.Text = "Loan Statistics")
            CType(Field(f, "DateTimePickerFrom"), DateTimePicker).Value = nov30
            CType(Field(f, "DateTimePickerTo"), DateTimePicker).Value = nov1
            CType(Field(f, "ButtonRefresh"), Button).PerformClick()
            ' Messages were cleared by the last Run, which saw none, so this text comes from this
            ' click alone.
            Assert.Contains("The period end is before its start.", MessagesText())
            ' Each entry maps a menu item to its caption, the expected gl4_name in the row and the
            ' expected service_fee. 100 is the net premium (120 - 20) and 20 is the refund.
            Dim premiums As New Dictionary(Of String, String()) From {
                {"TotalPremiumReportToolStripMenuItem", {"Total Premium Report", "RL PREMIUM", "100"}},
                {"TotalPremiumReportWithLoanTypeToolStripMenuItem", {"Total Premium Report - with Loan Type", "RL LOAN A", "100"}},
                {"TotalMonthlyPremiumReportToolStripMenuItem", {"Total Monthly Premium Report", "November 2026", "100"}},
                {"TotalMonthlyPremiumForReloanReportToolStripMenuItem", {"Total Monthly Premium Refund Report", "November 2026", "20"}}}
            For Each p As KeyValuePair(Of String, String()) In premiums
                ' Every report is run for November with the premium account as the filter.
                row = Table(Run(main, p.Key, p.Value(0), nov30, nov1, Premium), "dsLoanStatistics_LoanStatistics").Rows.Cast(Of DataRow).Single()
                Assert.Equal(p.Value(1), row("gl4_name").ToString)
                Assert.Equal(CDec(p.Value(2)), CDec(row("service_fee")))
            Next
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub AccountBalancesOfCreditAndDebitAccounts()
        EnsureData()
        Dim main As MDIParent1 = MainWindow()
        Try
            ' Credit accounts: 1,200 of savings plus 500 of share capital.
            Assert.Equal(1700D, Param(Run(main, "ScheduleBalanceToolStripMenuItem", "Account Balance", D), "TotalBalance"))
            ' The savings filter leaves 1,000 + 200.
            Assert.Equal(1200D, Param(Run(main, "AccountBalancePerTypeToolStripMenuItem", "Account Balance Per Type", D, , Savings), "TotalBalance"))
            Dim r As LocalReport = Run(main, "DebitAccountBalanceToolStripMenuItem", "Debit Account Balance", D)
            ' The receivable is the only debit account, so only its holder appears.
            Assert.Equal("RL BETA", Table(r, "dsAccountBalance_AccountBalance").Rows.Cast(Of DataRow).Single()("name").ToString)
            Assert.Equal(300D, Param(r, "TotalBalance"))
            ' before the deposits were made
            Assert.Equal(0D, Param(Run(main, "ScheduleBalanceToolStripMenuItem", "Account Balance", #11/1/2026#), "TotalBalance"))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub MultiColumnBalancesGiveOneRowPerClient()
        EnsureData()
        Dim main As MDIParent1 = MainWindow()
        Try
            ' Sums the parameters Total1 to Total8. Param throws if any of the eight is missing,
            ' so each report must set all of them.
            Dim total As Func(Of LocalReport, Decimal) = Function(r) Enumerable.Range(1, 8).Sum(Function(i) Param(r, "Total" & i))
            Dim credit As LocalReport = Run(main, "AccountBalanceMultiColumnsToolStripMenuItem", "Account Balance ( Multi-Columns )", D)
            Assert.Equal(2, Table(credit, "dsAccountBalanceMultiColumns_client_data").Rows.Count)
            ' Two client rows whose column totals add up to the same 1,700 as the single-column
            ' report.
            Assert.Equal(1700D, total(credit))
            Dim debit As LocalReport = Run(main, "DebitAccountBalanceMultiColumnsToolStripMenuItem", "Debit Account Balance ( Multi-Columns )", D)
            Assert.Equal(300D, total(debit))
            ' loan types come first, then the credit accounts
            Dim loans As LocalReport = Run(main, "LoanAccountsBalanceMultiColumnsToolStripMenuItem", "Loan-Accounts Balance ( Multi-Columns )", D)
            ' The loan balances of 14,000 plus the 1,700 in credit accounts.
            Assert.Equal(15700D, total(loans))
            ' Column1 is the first column's label, and it must name loan A's account.
            Assert.EndsWith("RL LOAN A", loans.Parameters.First(Function(p) p.Name = "Column1").Values(0))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub ClientListsMembershipAndBirthdays()
        EnsureData()
        Dim main As MDIParent1 = MainWindow()
        Try
            For Each item As String() In {New String() {"ClientListToolStripMenuItem", "Client List"},
                                          New String() {"ClientList2ToolStripMenuItem", "Client List (for Spreadsheet)"}}
                Dim r As LocalReport = Run(main, item(0), item(1), D)
                Assert.Equal(2, Table(r, "dsMembersList_MembersList").Rows.Count)
                ' 500 is the share capital, the only account flagged "share".
                Assert.Equal(500D, Param(r, "TotalBalance"))
            Next
            Dim t As DataTable = Table(Run(main, "ClientListNoMembershipToolStripMenuItem", "Client List - Membership", D), "dsMembersList_MembersList")
            ' Rows come in the order the clients were created. RL BETA has no membership date and
            ' shows as empty text.
            Assert.Equal({"2020-01-01", ""}, t.Rows.Cast(Of DataRow).Select(Function(x) x("membership").ToString).ToArray)
            ' From Dec 1 to Dec 31 only RL ALPHA's birthday (Dec 10) falls in the range.
            t = Table(Run(main, "BirthdayListToolStripMenuItem", "Birthday List", D, #12/1/2026#), "dsBirthday_BirthdayList")
            Assert.Equal("RL ALPHA", t.Rows.Cast(Of DataRow).Single()("account_name").ToString)
            ' a range over the year end: Dec 15 to Jun 20
            t = Table(Run(main, "BirthdayListToolStripMenuItem", "Birthday List", #6/20/2026#, #12/15/2026#), "dsBirthday_BirthdayList")
            Assert.Equal("RL BETA", t.Rows.Cast(Of DataRow).Single()("account_name").ToString)
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub LicensedReportsAreRefusedWithoutAKey()
        EnsureData()
        Dim main As MDIParent1 = MainWindow()
        ' Maps each licensed menu item to the setting name its key dialog must be asking for. Some
        ' items share a setting.
        Dim items As New Dictionary(Of String, String) From {
            {"AllMatureLoansToolStripMenuItem", "licensekey_maturedloansall"},
            {"MaturedLoansToolStripMenuItem", "licensekey_maturedloans"},
            {"ToolStripMenuItemMonthlyMaturingLoans", "licensekey_maturedloans"},
            {"NoMovementToolStripMenuItem", "licensekey_nomovement"},
            {"NoDeductionToolStripMenuItem", "licensekey_nodeductions"},
            {"UnderDeductionsToolStripMenuItem", "licensekey_underdeductions"},
            {"OverDeductionToolStripMenuItem", "licensekey_overdeductions"},
            {"ARAWithAddressToolStripMenuItem", "licensekey_ara"},
            {"AccountBalanceMultiColumnsWithGenderToolStripMenuItem", "licensekey_accountbalancewithgender"},
            {"LoanAccountsBalanceMultiColumnsWithGenderToolStripMenuItem", "licensekey_accountbalancewithgender"},
            {"MemberLedgerPrinting2ToolStripMenuItem", "licensekey_memberledger"},
            {"ClientListBIRToolStripMenuItem", "licensekey_clientlistallfields"}}
        ' Counts the windows open beforehand, so the test can check that no refused report opened
        ' a window.
        Dim open As Integer = main.MdiChildren.Length
        Try
            For Each item As KeyValuePair(Of String, String) In items
                Dim setting As String = Nothing
                Messages.Clear()
                ' a wrong key is refused and the dialog stays open until closed
                OnDialog(Of frmReportL_Licensekey)(Sub(d)
                                                       setting = CStr(Field(d, "m_setting"))
                                                       d.TextBoxLicenseKey.Text = "0123456789ABCDEF"
                                                       d.ButtonActivate.PerformClick()
                                                       d.btnClose.PerformClick()
                                                   End Sub)
                CType(Field(main, item.Key), ToolStripMenuItem).PerformClick()
                ' Shows that the dialog was opened for the setting the item requires.
                Assert.Equal(item.Value, setting)
                ' Both messages must appear: one for the rejected key and one for the report
                ' refusing to open.
                Assert.Contains("Invalid License Key.", MessagesText())
                Assert.Contains("License Key Required.", MessagesText())
                ' The wrong key must not have been stored under that setting.
                Assert.NotEqual("0123456789ABCDEF", GetVariableValues(item.Value))
                Assert.Equal(open, main.MdiChildren.Length)
            Next
        Finally
            CloseChildren(main)
        End Try
    End Sub

End Class
