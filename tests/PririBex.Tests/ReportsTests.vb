''' <summary>
''' Report menu: daily reports, journals, general ledger, audit trail, financial statements and
''' trial balances. Each test reads the posted entries of its own project (made once below), so
''' entries other tests post elsewhere do not change the figures.
''' </summary>
Public Class ReportsTests

    ''' <summary>
    ''' Holds the id of the project that EnsureEntries creates, kept as a string because the report
    ''' FillReport calls and the combo boxes take it that way; while it is Nothing, the shared
    ''' entries have not been posted yet.
    ''' </summary>
    Private Shared Project As String
    ''' <summary>
    ''' gl4 ids of the six accounts made by NewGL; EnsureEntries fills them once and every test
    ''' reuses them.
    ''' </summary>
    Private Shared Cash, Loans, Savings, Share, Interest, Salaries As Integer
    ''' <summary>
    ''' Client that every detail line written by Post is tagged with.
    ''' </summary>
    Private Shared Client As Integer
    ''' <summary>
    ''' Period start used by the range reports; together with D2 it spans both months of the posted
    ''' entries.
    ''' </summary>
    Private Shared ReadOnly D1 As New Date(2026, 11, 1)
    ''' <summary>
    ''' Period end and "as of" date: it falls on the closing entry's day, so the balance-as-of
    ''' reports include the closing entry.
    ''' </summary>
    Private Shared ReadOnly D2 As New Date(2026, 12, 31)

    ''' <summary>
    ''' Returns the id generated by the most recent insert, so it must be called straight after the
    ''' insert whose id is wanted, before any other insert runs.
    ''' </summary>
    Private Shared Function NewId() As Integer
        Return CInt(Scalar("SELECT LAST_INSERT_ID()"))
    End Function

    ''' <summary>
    ''' Builds one chain of account levels, gl2 under the given idgl1, then gl3 under that, then gl4
    ''' in the test project, and returns the gl4 id; debit marks the account's normal side.
    ''' </summary>
    Private Shared Function NewGL(ByVal idgl1 As Integer, ByVal name As String, ByVal debit As Boolean) As Integer
        ' Every level gets its code from a separate Unique call, so repeated runs against the same
        ' database keep adding rows instead of reusing codes.
        Exec("INSERT INTO gl2 (idgl1, gl2_code, gl2_name) VALUES (@p0,@p1,@p2)", idgl1, Unique("R"), name)
        Dim idgl2 As Integer = NewId()
        ' @p1 is used twice, so gl3_code_level receives the same value as gl3_code.
        Exec("INSERT INTO gl3 (idgl2, gl3_code, gl3_code_level, gl3_name) VALUES (@p0,@p1,@p1,@p2)", idgl2, Unique("R"), name)
        Dim idgl3 As Integer = NewId()
        ' Project must already be set, because the gl4 row belongs to it; EnsureEntries therefore
        ' creates the project before calling NewGL.
        Exec("INSERT INTO gl4 (idproject, idgl3, gl4_code, gl4_name, debit) VALUES (@p0,@p1,@p2,@p3,@p4)", Project, idgl3, Unique("R"), name, debit)
        Return NewId()
    End Function

    ''' <summary>Saves a document of the type (doc_type code) with its lines (idgl4, debit, credit).</summary>
    Private Shared Function Post(ByVal doc_type As String, ByVal doc_date As Date, ByVal posted As Boolean, ByVal ParamArray lines()() As Decimal) As Integer
        ' The document type is looked up by its code, and that id is stored on both the number and
        ' the transaction.
        Dim iddoc_type As Object = Scalar("SELECT iddoc_type FROM doc_type WHERE doc_type=@p0", doc_type)
        ' A number row marked as used is created first, because the transaction refers to it
        ' through iddoc_num.
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,@p1,@p2,1)", Project, iddoc_type, Unique(doc_type & "-"))
        Dim iddoc_num As Integer = NewId()
        ' Cancelled is always 0 and the user is 1; only posted varies, which lets EnsureEntries
        ' add an unposted receipt that the reports must leave out.
        Exec("INSERT INTO tran (idproject, iddoc_type, iddoc_num, doc_date, posted, cancelled, idusers) VALUES (@p0,@p1,@p2,@p3,@p4,0,1)",
             Project, iddoc_type, iddoc_num, doc_date, posted)
        Dim idtran As Integer = NewId()
        ' The account id travels as Decimal inside the line array, so CInt turns it back into an
        ' id. Every line is written for the shared Client.
        For Each l As Decimal() In lines
            Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES (@p0,@p1,@p2,@p3,@p4)", idtran, CInt(l(0)), Client, l(1), l(2))
        Next
        Return idtran
    End Function

    ''' <summary>
    ''' One project: a 1,000 deposit (OR), a 5,000 loan release (CV), a 600 payment of 500
    ''' principal and 100 interest (OR), 200 salaries (CV, check of 200), a 300 withdrawal (SW), 100
    ''' savings to share capital (JV), 7 (PJ), 8 (SJ) and 9 (DM) between savings and share capital, an
    ''' unposted 999 receipt and a closing entry of the interest (CE).
    ''' </summary>
    Private Shared Sub EnsureEntries()
        ' EnsureAdmin runs on every call, even after the entries exist; only the project and
        ' postings are guarded.
        EnsureAdmin()
        ' Shared state makes the entries a one-time setup: every later test in the run reads the
        ' same project, so none of them may post into the reporting period.
        If Project IsNot Nothing Then Return
        Exec("INSERT INTO project (project_name) VALUES (@p0)", Unique("REPORTS "))
        ' Project is assigned before NewGL and the client insert, both of which write it into
        ' their rows.
        Project = NewId().ToString
        ' Worked balances as of D2 from the postings below: cash 1,000 - 5,000 + 600 - 200 - 300 =
        ' 3,900 credit; loans 5,000 - 500 = 4,500 debit; savings 1,000 + 7 - 300 - 100 - 8 - 9 =
        ' 590 credit; share 100 - 7 + 8 + 9 + 100 = 210 credit; interest 0 after closing; salaries
        ' 200 debit. Debits 4,700 equal credits 4,700.
        Cash = NewGL(1, "CASH ON HAND", True)
        Loans = NewGL(1, "LOANS RECEIVABLE", True)
        Savings = NewGL(2, "SAVINGS DEPOSIT", False)
        Share = NewGL(3, "SHARE CAPITAL", False)
        Interest = NewGL(4, "INTEREST ON LOANS", False)
        Salaries = NewGL(5, "SALARIES", True)
        Exec("INSERT INTO client (idproject, client_code, account_name, closed) VALUES (@p0,@p1,'REPORTS CLIENT',0)", Project, Unique("RC"))
        Client = NewId()
        Post("OR", #11/2/2026#, True, {Cash, 1000D, 0D}, {Savings, 0D, 1000D})
        Post("CV", #11/3/2026#, True, {Loans, 5000D, 0D}, {Cash, 0D, 5000D})
        Post("OR", #12/1/2026#, True, {Cash, 600D, 0D}, {Loans, 0D, 500D}, {Interest, 0D, 100D})
        ' The voucher id is kept so the check below can be attached to it.
        Dim cv As Integer = Post("CV", #12/5/2026#, True, {Salaries, 200D, 0D}, {Cash, 0D, 200D})
        Exec("INSERT INTO check_num (idproject, check_num, used) VALUES (@p0,@p1,1)", Project, Unique("CHK"))
        ' NewId() is evaluated as an argument after the check_num insert, so it yields that check
        ' number's id. The 200 check amount matches the voucher.
        Exec("INSERT INTO check_out (idtran, idcheck_num, check_date, check_amount, payee) VALUES (@p0,@p1,'2026-12-05',200,'PAYEE')", cv, NewId())
        Post("SW", #12/6/2026#, True, {Savings, 300D, 0D}, {Cash, 0D, 300D})
        Post("JV", #12/7/2026#, True, {Savings, 100D, 0D}, {Share, 0D, 100D})
        Post("PJ", #12/10/2026#, True, {Share, 7D, 0D}, {Savings, 0D, 7D})
        Post("SJ", #12/11/2026#, True, {Savings, 8D, 0D}, {Share, 0D, 8D})
        Post("DM", #12/12/2026#, True, {Savings, 9D, 0D}, {Share, 0D, 9D})
        ' This unposted receipt falls inside the period. Any report that counts it would be off by
        ' 999, and the assertions catch that.
        Post("OR", #12/8/2026#, False, {Cash, 999D, 0D}, {Savings, 0D, 999D})
        ' The closing entry zeroes the interest income into share capital. Balance-sheet surplus
        ' then shows only the salaries, while the income statement excludes the entry and still
        ' shows the 100.
        Post("CE", #12/31/2026#, True, {Interest, 100D, 0D}, {Share, 0D, 100D})
    End Sub

    ''' <summary>
    ''' Picks the single row whose column equals value; Single throws when no row or more than one
    ''' row matches. The value is quoted into a DataTable.Select filter expression.
    ''' </summary>
    Private Shared Function Row(ByVal t As DataTable, ByVal column As String, ByVal value As String) As DataRow
        Return t.Select(column & " = '" & value & "'").Single()
    End Function

    <Fact>
    Public Sub TrialBalanceDailyDebitsEqualCreditsFromPostedEntries()
        ' The daily detailed trial balance is read as of D2 only, so it shows balances rather than
        ' movements.
        EnsureEntries()
        Using f As New frmReportTrialBalanceDailyDetailed
            Dim t As DataTable = f.FillReport(D2, Project).Tables("TrialBalance")
            ' The ledger balances only if every posted line is included, with the unposted 999
            ' dropped.
            Assert.Equal(ReportSum(t, "debit"), ReportSum(t, "credit"))
            ' cash 1,000 - 5,000 + 600 - 200 - 300: a credit balance; the unposted 999 is left out
            Assert.Equal(3900D, CDec(Row(t, "gl4_name", "CASH ON HAND")("credit")))
            ' Loans 5,000 released less 500 principal repaid.
            Assert.Equal(4500D, CDec(Row(t, "gl4_name", "LOANS RECEIVABLE")("debit")))
        End Using
    End Sub

    ''' <summary>
    ''' GRF/Unrealized Gain Setup: a project that has no accounts yet leaves its lists empty, and
    ''' the GRF and net lists of the project after it are still filled with that project's accounts.
    ''' </summary>
    <Fact>
    Public Sub GRFSetupFillsTheProjectsAfterOneWithoutAccounts()
        ' Builds two new projects: one without accounts and one right after it holding a single
        ' gl4 row. The test then checks that the empty project does not stop the next one's lists
        ' from filling.
        Dim main As MDIParent1 = MainWindow()
        Exec("INSERT INTO project (project_name) VALUES (@p0)", Unique("NO ACCOUNTS "))
        Dim empty As Integer = NewId()
        Exec("INSERT INTO project (project_name) VALUES (@p0)", Unique("ACCOUNTS "))
        Dim filled As Integer = NewId()
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name) VALUES (@p0,@p1,@p1)", filled, Unique("GRF"))
        ' Counts projects with ids up to and including the filled one. That gives its 1-based
        ' position, which picks the ComboBoxGRF/ComboBoxNet pair for that project.
        Dim slot As Integer = CInt(Scalar("SELECT COUNT(*) FROM project WHERE idproject<=@p0", filled))
        Try
            ' Messages is cleared so the assertion message shows only what this screen reported.
            Messages.Clear()
            CType(Field(main, "GRFUnrealizedGainSetupToolStripMenuItem"), ToolStripMenuItem).PerformClick()
            Dim f As Form = main.MdiChildren.Single(Function(c) c.Text = "GRF Setup")
            ' The setup fills its lists asynchronously, so the test pumps messages 50 ms at a time
            ' for at most 100 rounds until the status label reads "Done.". If it never does, the
            ' counts are read anyway.
            For i As Integer = 1 To 100
                If CType(Field(f, "ToolStripStatusLabel1"), ToolStripStatusLabel).Text = "Done." Then Exit For
                Pump(50)
            Next
            ' Both counts go into one string, so a failure shows the two numbers together with the
            ' captured messages.
            Dim counts As String = CType(Field(f, "ComboBoxGRF" & slot), ComboBox).Items.Count & " " & CType(Field(f, "ComboBoxNet" & slot), ComboBox).Items.Count
            f.Close()
            ' "1 1" means each list holds exactly the one account inserted for that project.
            Assert.True(counts = "1 1", counts & " " & MessagesText())
        Finally
            ' Cleanup runs even when the assertion fails, and the account rows go first because
            ' they refer to the project.
            Exec("DELETE FROM gl4 WHERE idproject=@p0", filled)
            Exec("DELETE FROM project WHERE idproject IN (@p0,@p1)", empty, filled)
        End Try
    End Sub

    ''' <summary>
    ''' The consolidated sheets (Refresh) and the GRF setup with more projects than their slots:
    ''' the first projects fill the slots and no index error is shown.
    ''' </summary>
    <Theory>
    <InlineData("FinancialConditionConsolidatedToolStripMenuItem")>
    <InlineData("FinancialConditionConsolidatedToolStripMenuItem1")>
    <InlineData("IncomeAndExpensesConsolidatedToolStripMenuItem")>
    <InlineData("IncomeAndExpensesConsolidatedToolStripMenuItem1")>
    <InlineData("GRFUnrealizedGainSetupToolStripMenuItem")>
    Public Sub ConsolidatedScreensWithMoreProjectsThanSlotsShowNoIndexError(ByVal item As String)
        Dim main As MDIParent1 = MainWindow()
        Dim added As New List(Of Integer)
        ' Adds projects until there are at least 12 in total. Only the ids added here are kept, so
        ' cleanup removes nothing that existed before.
        While CLng(Scalar("SELECT COUNT(*) FROM project")) < 12
            Exec("INSERT INTO project (project_name) VALUES (@p0)", Unique("SLOT "))
            added.Add(NewId())
        End While
        Try
            ' Closing other children first makes MdiChildren.Single below find only the screen
            ' this item opens.
            CloseChildren(main)
            Messages.Clear()
            CType(Field(main, item), ToolStripMenuItem).PerformClick()
            ' The 500 ms pump gives the screen time to load before Refresh is pressed.
            Pump(500)
            ' Controls.Find searches nested controls; screens without a ButtonRefresh, such as the
            ' GRF setup, yield an empty array and are only opened.
            For Each b As Control In main.MdiChildren.Single().Controls.Find("ButtonRefresh", True)
                CType(b, Button).PerformClick()
            Next
            ' Passes unless the captured message text contains "Index was outside".
            Assert.DoesNotContain("Index was outside", MessagesText())
        Finally
            CloseChildren(main)
            For Each id As Integer In added
                Exec("DELETE FROM project WHERE idproject=@p0", id)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub TrialBalanceMonthlyBeginningPlusMovementGivesEnding()
        EnsureEntries()
        Using f As New frmReportTrialBalanceMonthlyDetailed
            ' The month begins at the start of December, so the November entries form the
            ' beginning balance.
            Dim t As DataTable = f.FillReport(#12/1/2026#, D2, Project).Tables("TrialBalance")
            Assert.Equal(ReportSum(t, "debit_end"), ReportSum(t, "credit_end"))
            Dim cash As DataRow = Row(t, "gl4_name", "CASH ON HAND")
            ' Beginning cash is 1,000 - 5,000 = 4,000 credit.
            Assert.Equal(4000D, CDec(cash("credit_beg")))
            Assert.Equal(600D, CDec(cash("debit_or")))
            Assert.Equal(200D, CDec(cash("credit_cv")))
            ' The 300 withdrawal is expected in the journal-voucher credit column, not in its own
            ' column.
            Assert.Equal(300D, CDec(cash("credit_jv")))
            ' 4,000 credit + 600 debit - 200 credit - 300 credit leaves 3,900 credit.
            Assert.Equal(3900D, CDec(cash("credit_end")))
        End Using
    End Sub

    <Fact>
    Public Sub BalanceSheetAssetsEqualLiabilitiesAndEquity()
        EnsureEntries()
        Using f As New frmReportBalanceSheet2
            f.FillReport(D2, Project)
            ' Net assets: loans 4,500 debit less cash 3,900 credit = 600.
            Assert.Equal(600D, f.TotalAssets)
            ' Liabilities and equity: savings 590 + share 210 + surplus -200 = 600.
            Assert.Equal(f.TotalAssets, f.TotalLiabilitiesEquity)
            ' the closing entry moved the 100 interest into share capital: surplus after closing is 0 less salaries
            Assert.Equal(-200D, f.NetSurplus)
        End Using
        Using f As New frmReportBalanceSheetComparative
            ' The report mode is set before FillReport so that the previous-period totals are
            ' computed too.
            f.ReportMode = "Monthly Comparative"
            f.FillReport(D2, Project)
            Assert.Equal(f.TotalAssets, f.TotalLiabilitiesEquity)
            Assert.Equal(f.TotalAssetsPrevious, f.TotalLiabilitiesEquityPrevious)
            ' The previous period ends with November: cash -4,000 and loans 5,000, so total assets
            ' are 1,000.
            Assert.Equal(1000D - 5000D + 5000D, f.TotalAssetsPrevious)
        End Using
    End Sub

    <Fact>
    Public Sub IncomeStatementNetIsIncomeLessExpensesWithoutClosingEntries()
        EnsureEntries()
        Using f As New frmReportIncomeStatement
            ' The "With Range" mode covers D1 to D2.
            f.ReportMode = "With Range"
            f.FillReport(D1, D2, Project)
            ' Income is only the 100 interest; the closing entry that debits it back is excluded,
            ' otherwise income would be 0.
            Assert.Equal(100D, f.TotalIncome)
            Assert.Equal(200D, f.TotalExpenses)
            Assert.Equal(-100D, f.NetToDate)
            ' The same form is refilled in another mode; the to-date net must stay -100.
            f.ReportMode = "Monthly Comparative"
            f.FillReport(D1, D2, Project)
            Assert.Equal(-100D, f.NetToDate)
            Assert.Equal(0D, f.NetForTheMonth)
        End Using
    End Sub

    <Fact>
    Public Sub CashReceiptJournalHoldsOnlyPostedReceiptsAndBalances()
        EnsureEntries()
        Using f As New frmReportCashReceiptJournalMonthly
            ' "0" is the third filter argument. The receipts are the two posted OR documents: 2
            ' lines in the deposit and 3 in the payment, 5 rows in all, and the unposted 999 is
            ' not among them.
            Dim ds As DataSet = f.FillReport(D1, D2, "0", Project)
            Assert.Equal(5, ds.Tables("dtCollection").Rows.Count)
            ' Cash debits of the posted receipts: 1,000 + 600.
            Assert.Equal(1600D, ReportSum(ds.Tables("Summary"), "debit"))
            Assert.Equal(ReportSum(ds.Tables("Summary"), "debit"), ReportSum(ds.Tables("Summary"), "credit"))
        End Using
        Using f As New frmReportCRJPerCollectorDesign2
            ' The per-collector report must reach the same 1,600 as the monthly journal.
            Assert.Equal(1600D, ReportSum(f.FillReport(D1, D2, Project).Tables("CollectionSummary"), "total_collection"))
        End Using
        Using f As New frmReportCashReceiptJournalMonthly
            ' In "Savings Deposit" mode the same period must give no collection rows.
            f.ReportMode = "Savings Deposit"
            Assert.Equal(0, f.FillReport(D1, D2, "0", Project).Tables("dtCollection").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub JournalsKeepToTheirDocumentTypes()
        EnsureEntries()
        Using f As New frmReportDisbursementJournalMonthly2
            Dim ds As DataSet = f.FillReport(D1, D2, Project)
            ' Both posted vouchers: 5,000 loan release + 200 salaries.
            Assert.Equal(5200D, ReportSum(ds.Tables("Summary"), "debit"))
            Assert.Equal(5200D, ReportSum(ds.Tables("Summary"), "credit"))
            ' Setting JournalDocTypes switches the form to other document types; with only "JV" it
            ' lists the 100 savings-to-share entry.
            f.JournalDocTypes = New String() {"JV"}
            Assert.Equal(100D, ReportSum(f.FillReport(D1, D2, Project).Tables("PurchaseJournal"), "Debit"))
        End Using
        Using f As New frmReportWithdrawalsPerTeller2
            ' Only the SW document counts: its 300 debit to savings is the withdrawn amount, and
            ' the first row names that account.
            Dim t As DataTable = f.FillReport(D1, D2, "0", Project).Tables("Withdrawal")
            Assert.Equal(300D, ReportSum(t, "Amount"))
            Assert.Equal("SAVINGS DEPOSIT", t.Rows(0)("GL_Name").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub GeneralLedgerCarriesTheBalanceForward()
        EnsureEntries()
        Using f As New frmReportGeneralLedger
            ' Cash.ToString selects the account whose ledger is printed.
            Dim t As DataTable = f.FillReport(#12/1/2026#, D2, Cash.ToString, Project).Tables("GeneralLedgerDetailed")
            ' The first row carries the balance before the period start, and the report marks a
            ' credit balance with parentheses.
            Assert.Equal("Balance Forwarded", t.Rows(0)("explanation").ToString)
            Assert.Equal("(4,000.00)", t.Rows(0)("balance").ToString)
            ' The last row ends at the period's closing cash balance, 3,900 credit.
            Assert.Equal("(3,900.00)", t.Rows(t.Rows.Count - 1)("balance").ToString)
        End Using
    End Sub

    <Fact>
    Public Sub ColumnInterfaceAndDailyCashPositionAddUp()
        EnsureEntries()
        Using f As New frmReportColumnInterface3rdLevel
            Dim t As DataTable = f.FillReport(D1, D2, Project).Tables("TrialBalance")
            ' The column-interface trial balance must balance over the range like the daily one.
            Assert.Equal(ReportSum(t, "debit"), ReportSum(t, "credit"))
        End Using
        Using f As New frmReportDailyCashPosition
            f.FillReport(#12/1/2026#, D2, Project)
            ' Cash position uses signed amounts: a credit balance is negative, so 4,000 credit
            ' becomes -4,000.
            Assert.Equal(-4000D, f.BeginningCash)
            Assert.Equal(-3900D, f.EndingCash)
            ' The disbursement table takes its amounts from check_out, so only the 200 check
            ' attached to the salaries voucher appears.
            Assert.Equal(200D, ReportSum(f.myDataSet.Tables("Disbursement"), "Check_Amount"))
        End Using
    End Sub

    <Fact>
    Public Sub RefreshHandsTheRowsAndTotalsToTheViewer()
        EnsureEntries()
        Using f As New frmReportTrialBalanceDailyDetailed
            ' The form is shown so its controls and viewer exist before their values are set and
            ' Refresh is clicked.
            f.Show()
            CType(f.Controls.Find("DateTimePickerTo", True)(0), DateTimePicker).Value = D2
            ' The combo box is keyed by project id, so SelectedValue takes the Project string.
            CType(f.Controls.Find("ComboBoxFilter", True)(0), ComboBox).SelectedValue = Project
            CType(f.Controls.Find("ButtonRefresh", True)(0), Button).PerformClick()
            Dim viewer As Microsoft.Reporting.WinForms.ReportViewer = CType(f.Controls.Find("ReportViewer1", True)(0), Microsoft.Reporting.WinForms.ReportViewer)
            ' Assert.Same checks that the viewer got the very DataTable the form filled, not a
            ' copy.
            Assert.Same(f.myDataSet.Tables("TrialBalance"), viewer.LocalReport.DataSources("dsTrialBalanceDaily2_TrialBalance").Value)
            ' Total debit of the balances as of D2: loans 4,500 + salaries 200.
            Assert.Contains(viewer.LocalReport.Parameters, Function(p) p.Name = "TotalDebit" AndAlso CDec(p.Values(0)) = 4700D)
            Assert.Contains("Debit: 4,700.00", f.Controls.Find("LabelTotals", True)(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub DailyReportsListTheirDocumentsOfTheDay()
        EnsureEntries()
        ' The day lies after every shared entry, so only the documents posted here fall on it.
        Dim day As New Date(2027, 1, 15)
        Dim idtran As Integer = Post("DM", day, True, {Savings, 50D, 0D}, {Share, 0D, 50D})
        Dim cv As Integer = Post("CV", day, True, {Salaries, 75D, 0D}, {Cash, 0D, 75D})
        Exec("INSERT INTO check_num (idproject, check_num, used) VALUES (@p0,@p1,1)", Project, Unique("CHK"))
        ' The check is dated on the day itself, so the issued-checks report for that day finds it.
        Exec("INSERT INTO check_out (idtran, idcheck_num, check_date, check_amount, payee) VALUES (@p0,@p1,@p2,75,'PAYEE')", cv, NewId(), day)
        Dim note As String = Unique("AUDIT ")
        ' The audit row gets a unique description so the assertion can find it among rows other
        ' tests leave.
        Exec("INSERT INTO audit_trail (idproject, idusers, user_activity, section, description, last_update) VALUES (@p0,1,'ADD','CV',@p1,@p2)", Project, note, day)
        Using f As New frmReportZALVATIADaily
            Dim ds As DataSet = f.FillReport(day, day, Project)
            ' Two rows on the day: the DM voucher's debit and credit lines. The CV posted the same
            ' day is not listed.
            Assert.Equal(2, ds.Tables("ZALVATIADaily").Rows.Count)
            Assert.Equal(ReportSum(ds.Tables("Summary"), "debit"), ReportSum(ds.Tables("Summary"), "credit"))
        End Using
        Using f As New frmReportIssuedChecks
            Dim t As DataTable = f.FillReport(day, day, Project).Tables("IssuedChecks")
            Assert.Equal(75D, ReportSum(t, "check_amount"))
            Assert.Equal("PAYEE", t.Rows(0)("payee").ToString)
        End Using
        Using f As New frmReportAuditTrail
            ' The audit trail is filtered by "1" rather than by project; Assert.Contains only
            ' needs the note to appear somewhere.
            Assert.Contains(f.FillReport(day, day, "1").Tables("AuditTrail").Rows.Cast(Of DataRow)(), Function(r) r("description").ToString = note)
        End Using
    End Sub

    <Fact>
    Public Sub DailyLoanReportSplitsPrincipalFromOtherCredits()
        EnsureEntries()
        Dim day As New Date(2027, 2, 1)
        ' Loan of 2,000 with amortization 500, granted and maturing on the same day, posted and
        ' not cancelled.
        Exec("INSERT INTO loan (idproject, idclient, idgl4, loan_amount, amortization, date_granted, maturity, posted, cancelled) VALUES (@p0,@p1,@p2,2000,500,@p3,@p3,1,0)", Project, Client, Loans, day)
        Dim idloan As Integer = NewId()
        ' Points the loans account at the interest account, so the report can tell interest
        ' credits apart from other credits on loan lines.
        Exec("UPDATE gl4 SET interest=@p0 WHERE idgl4=@p1", Interest, Loans)
        ' Release of 2,000 on the day, then the next day a payment of 530 split into 500 principal
        ' and 30 interest.
        For Each idtran As Integer In {Post("CV", day, True, {Loans, 2000D, 0D}, {Cash, 0D, 2000D}), Post("OR", day.AddDays(1), True, {Cash, 530D, 0D}, {Loans, 0D, 500D}, {Interest, 0D, 30D})}
            ' Every non-cash line of each document is linked to the loan; the cash lines are not.
            Exec("INSERT INTO trandet_loan (idtrandet, idloan) SELECT idtrandet, @p0 FROM trandet WHERE idtran=@p1 AND idgl4<>@p2", idloan, idtran, Cash)
        Next
        Using f As New frmReportDailyLoanReport
            ' The report covers only the payment day, so the single row starts from the 2,000
            ' released the day before.
            Dim t As DataTable = f.FillReport(day.AddDays(1), day.AddDays(1), Loans.ToString, Project).Tables("DailyLoanReport")
            Dim r As DataRow = t.Rows.Cast(Of DataRow)().Single()
            Assert.Equal(500D, CDec(r("principal_pay")))
            Assert.Equal({30D, 0D}, {CDec(r("interest_pay")), CDec(r("others_pay"))})
            Assert.Equal(2000D, CDec(r("beg_bal")))
            ' 2,000 beginning less 500 principal; the 30 interest does not reduce the balance.
            Assert.Equal(1500D, CDec(r("ending_bal")))
        End Using
    End Sub

    <Fact>
    Public Sub ConsolidatedSheetFillsTheChosenProjectColumn()
        EnsureEntries()
        ' Counts projects with smaller ids, which gives the project's 0-based position for
        ' ComboBoxProject1.
        Dim index As Integer = CInt(Scalar("SELECT COUNT(*) FROM project WHERE idproject < @p0", Project))
        ' The test returns early, without checking anything, when that position is above 9.
        If index > 9 Then Return
        Dim title As String = Unique("CASH ")
        Exec("INSERT INTO consolidated (idconsolidated_level1, consolidated_title, title_order) VALUES (1,@p0,99)", title)
        ' NewId() here is the consolidated row just inserted, which links the loans account of
        ' this project to the new title.
        Exec("INSERT INTO consolidated_detail (idconsolidated, idproject, idgl4) VALUES (@p0,@p1,@p2)", NewId(), Project, Loans)
        Using f As New frmReportFCSheet2
            f.Show()
            CType(f.Controls.Find("DateTimePicker1", True)(0), DateTimePicker).Value = D2
            ' The project is picked by index rather than by value, which is why its position was
            ' counted above.
            CType(f.Controls.Find("ComboBoxProject1", True)(0), ComboBox).SelectedIndex = index
            CType(f.Controls.Find("ButtonRefresh", True)(0), Button).PerformClick()
            ' The processed dataset is private, so it is read through reflection.
            Dim ds As DataSet = CType(f.GetType().GetField("myDataSetProcessed", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f), DataSet)
            ' the sheet is in millions: loans of 4,500 give 0.0045 in column 1
            Assert.Contains(ds.Tables("BalanceSheet").Rows.Cast(Of DataRow)(), Function(r) r("gl3_name").ToString = title AndAlso Not IsDBNull(r("project1")) AndAlso CDec(r("project1")) = 0.0045D)
        End Using
    End Sub

    ''' <summary>
    ''' Each menu item as a user runs it: period November-December, the project chosen (the second
    ''' filter where there are two; the general ledger's first is the cash account), Refresh; the
    ''' viewer gets the table whose column adds up to what the posted entries give.
    ''' </summary>
    <Theory>
    <InlineData("CRJPerCollectorToolStripMenuItem", "dsCollectionPerCollector_Collection", "Collection_Amount", 1600)>
    <InlineData("CRJMonthlyToolStripMenuItem", "dsDailyCollection_Summary", "debit", 1600)>
    <InlineData("CDJMonthlyToolStripMenuItem", "dsPurchaseJournal_Summary", "debit", 5200)>
    <InlineData("CDJMonthlyDetailedOnePageToolStripMenuItem", "dsPurchaseJournal_PurchaseJournal", "Credit", 5200)>
    <InlineData("IssuedCheckNumberToolStripMenuItem", "dsIssuedChecks_IssuedChecks", "check_amount", 200)>
    <InlineData("PurchaseJournalToolStripMenuItem1", "dsPurchaseJournal_PurchaseJournal", "Debit", 7)>
    <InlineData("SalesJournalBookToolStripMenuItem", "dsPurchaseJournal_PurchaseJournal", "Debit", 8)>
    <InlineData("GeneralJournalMonthlyToolStripMenuItem1", "dsPurchaseJournal_Summary", "credit", 100)>
    <InlineData("WithdrawalsPerTellerToolStripMenuItem", "dsDailyCashPosition_Withdrawal", "Amount", 300)>
    <InlineData("ZALVATIADailyReportToolStripMenuItem", "dsZALVATIADaily_Summary", "debit", 9)>
    <InlineData("GeneralLedgerMonthlyToolStripMenuItem", "dsGeneralLedgerDetailed_GeneralLedgerDetailed", "debit", 1600)>
    <InlineData("TrialBalanceDetailedToolStripMenuItem", "dsTrialBalanceDetailed_TrialBalance", "debit_end", 4700)>
    <InlineData("StatementOfOperationWithRangeToolStripMenuItem", "dsIncomeStatement_Income", "ToDate", 300)>
    <InlineData("StatementOfOperationFiscalYearToolStripMenuItem", "dsIncomeStatement_Income", "ToDate", 300)>
    Public Sub MenuReportShowsThePeriodsRows(ByVal item As String, ByVal source As String, ByVal column As String, ByVal total As Integer)
        ' The shared entries supply the expected totals; the GRF/net setup is not involved here.
        EnsureEntries()
        Dim main As MDIParent1 = MainWindow()
        ' The children open before the click are remembered, so Except(before).Single() finds only
        ' the screen this menu item opens.
        Dim before As Form() = main.MdiChildren
        Raise(main, item & "_Click")
        Using f As Form = main.MdiChildren.Except(before).Single()
            Dim find = Function(name As String) f.Controls.Find(name, True).FirstOrDefault()
            ' Some screens have no From picker; for those only the To date is set.
            If find("DateTimePickerFrom") IsNot Nothing Then CType(find("DateTimePickerFrom"), DateTimePicker).Value = D1
            CType(find("DateTimePickerTo"), DateTimePicker).Value = D2
            ' Where a screen has ComboBoxFilter2 that box takes the project; otherwise
            ' ComboBoxFilter does.
            CType(If(find("ComboBoxFilter2"), find("ComboBoxFilter")), ComboBox).SelectedValue = Project
            ' The general ledger's first filter is the account, so it is set to cash after the
            ' project.
            If TypeOf f Is frmReportGeneralLedger Then CType(find("ComboBoxFilter"), ComboBox).SelectedValue = Cash.ToString
            CType(find("ButtonRefresh"), Button).PerformClick()
            Dim viewer As Microsoft.Reporting.WinForms.ReportViewer = CType(find("ReportViewer1"), Microsoft.Reporting.WinForms.ReportViewer)
            ' Each expected total follows from the shared postings. For example, the general
            ' ledger's cash debits are 1,000 + 600 = 1,600, and the ZALVATIA debits are the 9 of
            ' the DM entry.
            Assert.Equal(CDec(total), ReportSum(CType(viewer.LocalReport.DataSources(source).Value, DataTable), column))
        End Using
    End Sub

    ''' <summary>
    ''' Column Interface sets the cash account as the first column of the one-day Cash Disbursement
    ''' Journal; the journal of the loan release day puts its
    ''' cash credit in that column and the loan in the listed lines.
    ''' </summary>
    <Fact>
    Public Sub ColumnInterfaceSetsTheDailyDisbursementJournalColumns()
        EnsureEntries()
        Dim main As MDIParent1 = MainWindow()
        ' Removes any rows for journal type 1, so the screen starts empty and cash becomes column
        ' 1.
        Exec("DELETE FROM column_interface WHERE idjournal_type=1")
        Raise(main, "ColumnInterfaceToolStripMenuItem_Click")
        Dim setup As Form = main.MdiChildren.Single(Function(c) c.Text = "Report Column Interface")
        Dim columns As DataTable = CType(Field(setup, "myTable"), DataTable)
        ' Rows.Add() returns the new row, and only its idgl4 is set before saving.
        columns.Rows.Add()("idgl4") = Cash
        CType(Field(setup, "ButtonSave"), Button).PerformClick()
        setup.Close()
        ' Exactly one saved row, for cash, with debit 0.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM column_interface WHERE idjournal_type=1 AND idgl4=@p0 AND debit=0", Cash)))
        ' The daily journal reads the global ProjectID, so it is switched to the test project
        ' before the screen opens and restored after Refresh.
        Dim saved As String = ProjectID
        ProjectID = Project
        Raise(main, "CDJDailyToolStripMenuItem_Click")
        Using f As Form = main.MdiChildren.Single(Function(c) c.Text = "Cash Disbursement Journal")
            ' The loan release day has one voucher: a 5,000 cash credit and a 5,000 debit to
            ' loans.
            CType(Field(f, "DateTimePickerDocDate"), DateTimePicker).Value = #11/3/2026#
            CType(Field(f, "ButtonRefresh"), Button).PerformClick()
            ProjectID = saved
            Dim viewer As Microsoft.Reporting.WinForms.ReportViewer = CType(Field(f, "ReportViewer1"), Microsoft.Reporting.WinForms.ReportViewer)
            Dim t As DataTable = CType(viewer.LocalReport.DataSources("dsCashDisbursementJournal_CashDisbursement").Value, DataTable)
            ' The cash credit lands in col1, and the loans line, which has no column, is listed by
            ' name.
            Assert.Equal(5000D, ReportSum(t, "col1"))
            Assert.Equal("LOANS RECEIVABLE", t.Rows(0)("gl4_name").ToString)
            Assert.Equal(5000D, ReportSum(CType(viewer.LocalReport.DataSources("dsCashDisbursementJournal_Summary").Value, DataTable), "debit"))
        End Using
    End Sub

    <Fact>
    Public Sub PCFSummaryFromTheMenuListsTheChosenReplenishment()
        EnsureEntries()
        Dim main As MDIParent1 = MainWindow()
        ' A CV with no lines serves only as the replenishment that the petty cash vouchers point
        ' to.
        Dim cv As Integer = Post("CV", #3/2/2027#, True)
        For Each amount As Decimal In {30D, 45D}
            ' Each CD voucher is linked to the replenishment through pettycash, giving two
            ' vouchers totalling 30 + 45 = 75.
            Exec("INSERT INTO pettycash (idtran, idtran_pettycash) VALUES (@p0,@p1)", cv, Post("CD", #3/1/2027#, True, {Salaries, amount, 0D}, {Cash, 0D, amount}))
        Next
        Raise(main, "PCFSummaryToolStripMenuItem_Click")
        Using f As Form = main.MdiChildren.Single(Function(c) c.Text = "PCF Summary")
            ' Selecting the replenishment in the filter fills the viewer directly, with no Refresh
            ' click.
            CType(Field(f, "ComboBoxFilter"), ComboBox).SelectedValue = cv.ToString
            Dim viewer As Microsoft.Reporting.WinForms.ReportViewer = CType(Field(f, "ReportViewer1"), Microsoft.Reporting.WinForms.ReportViewer)
            Assert.Equal(2, CType(viewer.LocalReport.DataSources("Vouchers").Value, DataTable).Rows.Count)
            Assert.Equal(75D, ReportSum(CType(viewer.LocalReport.DataSources("Summary").Value, DataTable), "debit"))
        End Using
    End Sub

    <Fact>
    Public Sub ReportMenuOpensEachScreenOnce()
        ' Only EnsureAdmin is needed, because this test opens screens and reads no figures.
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim items As New Dictionary(Of String, String) From {
            {"CRJDailyToolStripMenuItem_Click", "Report Cash Receipt Journal - Daily"},
            {"GJDailyToolStripMenuItem_Click", "General Journal - Daily"},
            {"AuditTrailToolStripMenuItem_Click", "Audit Trail"},
            {"StatementOfOperationWithRangeToolStripMenuItem_Click", "Statement of Operation - With Range"},
            {"BalSheetYearlyCompToolStripMenuItem_Click", "Balance Sheet - Yearly Comparative"},
            {"FinancialConditionConsolidatedToolStripMenuItem_Click", "Statement of Financial Condition Consolidated Report (Sheet 2)"},
            {"IncomeAndExpensesConsolidatedToolStripMenuItem1_Click", "Statement of Income and Expense Consolidated Report (Sheet 3)"},
            {"StatementOfIncomeAndExpensesConsolidatedToolStripMenuItem_Click", "Statement of Income and Expenses Consolidated Report"}}
        Try
            For Each item As KeyValuePair(Of String, String) In items
                Raise(main, item.Key)
                Assert.Contains(main.MdiChildren, Function(c) c.Text = item.Value)
            Next
            ' Raising the first item again must not open a second copy of the same screen.
            Raise(main, "CRJDailyToolStripMenuItem_Click")
            Assert.Equal(1, main.MdiChildren.Count(Function(c) c.Text = "Report Cash Receipt Journal - Daily"))
        Finally
            ' The screens opened here are closed even when an assertion fails, so later tests
            ' looking for a single child find theirs.
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' GRF/Unrealized Gain Setup: the first project's GRF and net accounts and its include box,
    ''' closed and opened again from the menu, show what was saved, and closing again keeps it.
    ''' </summary>
    <Fact>
    Public Sub GRFSetupShowsAndKeepsWhatWasSaved()
        Dim main As MDIParent1 = MainWindow()
        ' Adds two accounts to the current ProjectID, so the first project's lists end with
        ' something to choose.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name) VALUES (@p0,@p1,@p1),(@p0,@p2,@p2)", ProjectID, Unique("GRF"), Unique("NET"))
        ' Clicks the menu item, then waits up to 100 × 50 ms for the status label to read "Done."
        ' before returning the form.
        Dim open = Function() As Form
                       CType(Field(main, "GRFUnrealizedGainSetupToolStripMenuItem"), ToolStripMenuItem).PerformClick()
                       Dim f As Form = main.MdiChildren.Single(Function(c) c.Text = "GRF Setup")
                       For i As Integer = 1 To 100
                           If CType(Field(f, "ToolStripStatusLabel1"), ToolStripStatusLabel).Text = "Done." Then Exit For
                           Pump(50)
                       Next
                       Return f
                   End Function
        Dim setup As Form = open()
        ' boxes is a function because setup is reassigned: each call reads the controls of the
        ' form that is open at that moment.
        Dim boxes = Function() {CType(Field(setup, "ComboBoxGRF1"), ComboBox), CType(Field(setup, "ComboBoxNet1"), ComboBox)}
        For Each b As ComboBox In boxes()
            ' Picking the last item in each list chooses an account that differs from a blank or
            ' first entry.
            b.SelectedIndex = b.Items.Count - 1
        Next
        Dim saved As String() = boxes().Select(Function(b) b.SelectedValue.ToString).ToArray
        CType(Field(setup, "CheckBox1"), CheckBox).Checked = True
        ' Closing the screen is what the later reopen relies on to find the choices stored.
        setup.Close()
        setup = open()
        ' The reopened screen must show the same account ids.
        Assert.Equal(saved, boxes().Select(Function(b) b.SelectedValue.ToString).ToArray)
        Assert.True(CType(Field(setup, "CheckBox1"), CheckBox).Checked)
        setup.Close()
        ' The stored variables hold the GRF and net account ids and "1" for the ticked include
        ' box.
        Assert.Equal({saved(0), saved(1), "1"}, {GetVariableValues("report_consolidated_grf_1"), GetVariableValues("report_consolidated_net_1"), GetVariableValues("report_consolidated_included_1")})
    End Sub

    ''' <summary>
    ''' Statement of Income and Expenses - Consolidated: the first project, included as the GRF
    ''' Setup stores a ticked box, has its year's expenses in its column.
    ''' </summary>
    <Fact>
    Public Sub ConsolidatedIncomeStatementListsTheIncludedProject()
        Dim main As MDIParent1 = MainWindow()
        ' Each insert uses LAST_INSERT_ID() inside its SQL, so gl3 hangs under the gl2 just made
        ' and gl4 under that gl3; the order of these statements matters.
        Exec("INSERT INTO gl2 (idgl1, gl2_code, gl2_name) VALUES (5,@p0,@p0)", Unique("R"))
        Exec("INSERT INTO gl3 (idgl2, gl3_code, gl3_code_level, gl3_name) VALUES (LAST_INSERT_ID(),@p0,@p0,@p0)", Unique("R"))
        Dim name As String = Unique("POWER ")
        ' The gl4 name is unique, so the row can be found in the report by name.
        Exec("INSERT INTO gl4 (idproject, idgl3, gl4_code, gl4_name, debit) VALUES (@p0,LAST_INSERT_ID(),@p1,@p1,1)", ProjectID, name)
        Dim idgl4 As Integer = NewId()
        ' A posted header in ProjectID, with no document number, in the year of D2.
        Exec("INSERT INTO tran (idproject, iddoc_type, doc_date, posted, cancelled, idusers) VALUES (@p0,4,'2026-12-05',1,0,1)", ProjectID)
        ' The 250 debit is the only line on this new expense account.
        Exec("INSERT INTO trandet (idtran, idgl4, debit, credit) VALUES (LAST_INSERT_ID(),@p0,250,0)", idgl4)
        ' Marks the first project as included, as a ticked box in the GRF setup would store it.
        SetVariableValues("report_consolidated_included_1", True)
        CType(Field(main, "StatementOfIncomeAndExpensesConsolidatedToolStripMenuItem"), ToolStripMenuItem).PerformClick()
        Using f As Form = main.MdiChildren.Single(Function(c) c.Text = "Statement of Income and Expenses Consolidated Report")
            CType(Field(f, "DateTimePicker1"), DateTimePicker).Value = D2
            CType(Field(f, "ButtonRefresh"), Button).PerformClick()
            Dim viewer As Microsoft.Reporting.WinForms.ReportViewer = CType(Field(f, "ReportViewer1"), Microsoft.Reporting.WinForms.ReportViewer)
            Dim t As DataTable = CType(viewer.LocalReport.DataSources("dsBalanceSheetConsolidated_BalanceSheet").Value, DataTable)
            ' The expense appears in the project1 column with the full 250.
            Assert.Equal(250D, CDec(t.Select("gl4_name = '" & name & "'").Single()("project1")))
        End Using
    End Sub

    ''' <summary>
    ''' Financial Statements, Sheet 2 and Sheet 3 (financial condition, income and expenses and
    ''' itemized other assets/liabilities): the first main and other project chosen, closed and
    ''' opened again from the menu, are shown again.
    ''' </summary>
    <Fact>
    Public Sub ConsolidatedSheetsShowTheChosenProjectsAgain()
        EnsureEntries()
        Dim main As MDIParent1 = MainWindow()
        For Each item As String In {"FinancialConditionConsolidatedToolStripMenuItem", "IncomeAndExpensesConsolidatedToolStripMenuItem", "ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem1",
                                    "FinancialConditionConsolidatedToolStripMenuItem1", "IncomeAndExpensesConsolidatedToolStripMenuItem1", "ItemizedScheduleOfOtherAssetsLiabilitiesToolStripMenuItem2"}
            ' Each item's screen has a main and an other project box; PickedAndShownAgain returns
            ' two values that must match.
            Dim shown As String() = PickedAndShownAgain(main, item, "ComboBoxProject1", "ComboBoxOtherProject1")
            Assert.Equal(shown(0), shown(1))
        Next
    End Sub

    ''' <summary>
    ''' Cash Disbursement Journal - Daily: a voucher whose first line is a column account without a
    ''' client (the cash credit) gets its own row; the same screen refreshed after a column was
    ''' taken out of the setup lists that account's line instead of putting it in the old column.
    ''' </summary>
    <Fact>
    Public Sub CashDisbursementJournalStartsARowForAColumnLineWithoutClientAndFollowsTheSetup()
        EnsureEntries()
        Dim main As MDIParent1 = MainWindow()
        Dim day As New Date(2027, 4, 5)
        ' Column setup for the test project: cash as a credit column (debit 0) and salaries as a
        ' debit column (debit 1).
        Exec("DELETE FROM column_interface WHERE idjournal_type=1")
        Exec("INSERT INTO column_interface (idproject, idjournal_type, idgl4, debit) VALUES (@p0,1,@p1,0),(@p0,1,@p2,1)", Project, Cash, Salaries)
        ' Cash is deliberately the first line of the voucher.
        Dim cv As Integer = Post("CV", day, True, {Cash, 0D, 150D}, {Salaries, 150D, 0D})
        ' Removing the client from the cash line gives the case the summary describes: a column
        ' line without a client.
        Exec("UPDATE trandet SET idclient=NULL WHERE idtran=@p0 AND idgl4=@p1", cv, Cash)
        Raise(main, "CDJDailyToolStripMenuItem_Click")
        Dim saved As String = ProjectID
        ' ProjectID is switched after the screen opens but before Refresh, and the Finally block
        ' restores it even if an assertion fails.
        ProjectID = Project
        Using f As Form = main.MdiChildren.Single(Function(c) c.Text = "Cash Disbursement Journal")
            Dim viewer As Microsoft.Reporting.WinForms.ReportViewer = CType(Field(f, "ReportViewer1"), Microsoft.Reporting.WinForms.ReportViewer)
            ' Reads a named source from the viewer on each call, so it sees the tables of the
            ' latest Refresh.
            Dim source = Function(name As String) CType(viewer.LocalReport.DataSources("dsCashDisbursementJournal_" & name).Value, DataTable)
            Try
                CType(Field(f, "DateTimePickerDocDate"), DateTimePicker).Value = day
                CType(Field(f, "ButtonRefresh"), Button).PerformClick()
                ' With both columns set up: 150 cash in col1 and 150 salaries in col2.
                Assert.Equal({150D, 150D}, {ReportSum(source("CashDisbursement"), "col1"), ReportSum(source("CashDisbursement"), "col2")})
                ' Deleting the salaries column and refreshing the same open screen checks that the
                ' setup is read again on Refresh.
                Exec("DELETE FROM column_interface WHERE idjournal_type=1 AND idgl4=@p0", Salaries)
                CType(Field(f, "ButtonRefresh"), Button).PerformClick()
                ' Salaries now leaves col2 empty, while the summary debit stays 150.
                Assert.Equal({150D, 0D}, {ReportSum(source("CashDisbursement"), "col1"), ReportSum(source("CashDisbursement"), "col2")})
                Assert.Equal(150D, ReportSum(source("Summary"), "debit"))
            Finally
                ProjectID = saved
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Statement of Income and Expenses - Consolidated for June: the annualized surplus is the
    ''' January-to-June surplus (after GRF) times 12 / 6, this year and the year before.
    ''' </summary>
    <Fact>
    Public Sub ConsolidatedIncomeStatementAnnualizesByTheMonthsElapsed()
        Dim main As MDIParent1 = MainWindow()
        Exec("INSERT INTO gl2 (idgl1, gl2_code, gl2_name) VALUES (5,@p0,@p0)", Unique("R"))
        Exec("INSERT INTO gl3 (idgl2, gl3_code, gl3_code_level, gl3_name) VALUES (LAST_INSERT_ID(),@p0,@p0,@p0)", Unique("R"))
        ' Builds a fresh expense account through the same LAST_INSERT_ID() chain as the test
        ' above.
        Exec("INSERT INTO gl4 (idproject, idgl3, gl4_code, gl4_name, debit) VALUES (@p0,LAST_INSERT_ID(),@p1,@p1,1)", ProjectID, Unique("RENT "))
        Dim idgl4 As Integer = NewId()
        ' One posted 120 debit in each of two consecutive years, both in June, giving the current
        ' and the previous year's figures.
        For Each day As String In {"2026-06-10", "2025-06-10"}
            Exec("INSERT INTO tran (idproject, iddoc_type, doc_date, posted, cancelled, idusers) VALUES (@p0,4,@p1,1,0,1)", ProjectID, day)
            Exec("INSERT INTO trandet (idtran, idgl4, debit, credit) VALUES (LAST_INSERT_ID(),@p0,120,0)", idgl4)
        Next
        SetVariableValues("report_consolidated_included_1", True)
        CType(Field(main, "StatementOfIncomeAndExpensesConsolidatedToolStripMenuItem"), ToolStripMenuItem).PerformClick()
        Using f As Form = main.MdiChildren.Single(Function(c) c.Text = "Statement of Income and Expenses Consolidated Report")
            ' Six months have elapsed at the end of June, so the annualizing factor is 12 / 6 = 2.
            CType(Field(f, "DateTimePicker1"), DateTimePicker).Value = #6/30/2026#
            CType(Field(f, "ButtonRefresh"), Button).PerformClick()
            Dim viewer As Microsoft.Reporting.WinForms.ReportViewer = CType(Field(f, "ReportViewer1"), Microsoft.Reporting.WinForms.ReportViewer)
            ' Reads the first value of a named report parameter as Decimal; Single throws if the
            ' name is missing.
            Dim value = Function(name As String) CDec(viewer.LocalReport.Parameters.Single(Function(p) p.Name = name).Values(0))
            ' The empty suffix is this year and "_last" the year before.
            For Each period As String In {"", "_last"}
                ' The surplus must not be zero, otherwise 0 × 2 = 0 would pass without showing
                ' anything.
                Assert.NotEqual(0D, value("netsurplus_after_grf_total" & period))
                Assert.Equal(value("netsurplus_after_grf_total" & period) * 2, value("annualized_net_total" & period))
            Next
        End Using
    End Sub

End Class
