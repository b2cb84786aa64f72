''' <summary>
''' Verification: the Account Verification screens from the menu, and the client statements and
''' passbook pages they print, whose figures must follow the posted transactions. Each test makes
''' its own client, accounts and transactions (codes with a unique suffix).
''' </summary>
Public Class VerificationTests

    ''' <summary>
    ''' Inserts an open client for the test project, then reads its id back by code. The lookup
    ''' finds this row only because Unique gives a code no other client has. The account name embeds
    ''' the same code, so later steps can answer the client picker by name. The id comes back as the
    ''' Object from Scalar, which callers pass as a parameter or convert with CInt or ToString.
    ''' </summary>
    Private Shared Function NewClient() As Object
        Dim code As String = Unique("V")
        Exec("INSERT INTO client (idproject, client_code, account_name, closed, damayan_member) VALUES (@p0,@p1,@p2,0,1)", ProjectID, code, "VERIF " & code)
        Return Scalar("SELECT idclient FROM client WHERE client_code=@p0", code)
    End Function

    ''' <summary>A GL account (debit nature or not; a loan account with the idgl4 of its interest income account) of the project.</summary>
    Private Shared Function NewGL(ByVal name As String, ByVal debit As Boolean, Optional ByVal interest As Object = Nothing) As Object
        Dim code As String = Unique("G")
        ' The name is passed once as @p2 and fills both gl4_name and short_name. A missing
        ' interest account becomes DBNull.Value, so the column gets SQL NULL rather than a Nothing
        ' parameter.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, short_name, debit, interest) VALUES (@p0,@p1,@p2,@p2,@p3,@p4)", ProjectID, code, name & " " & code, debit, If(interest, DBNull.Value))
        Return Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
    End Function

    ''' <summary>A posted (or cancelled) transaction with one line; returns idtrandet.</summary>
    Private Shared Function NewLine(ByVal doc_date As Date, ByVal idgl4 As Object, ByVal idclient As Object, ByVal debit As Decimal, ByVal credit As Decimal, Optional ByVal cancelled As Boolean = False, Optional ByVal idtran As Object = Nothing) As Object
        ' With no idtran given, a new posted JV transaction header is created for the line.
        ' Passing an idtran adds another line to an existing transaction instead, which is how the
        ' interest and fines lines join the receipt that pays principal.
        If idtran Is Nothing Then
            Exec("INSERT INTO tran (idproject, iddoc_type, doc_date, posted, cancelled) VALUES (@p0,(SELECT iddoc_type FROM doc_type WHERE doc_type='JV'),@p1,1,@p2)", ProjectID, doc_date, cancelled)
            ' MAX(idtran) is taken as the header just inserted. This holds only while nothing else
            ' inserts into tran between these two statements; the same reading of MAX is used for
            ' idtrandet below.
            idtran = Scalar("SELECT MAX(idtran) FROM tran")
        End If
        Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES (@p0,@p1,@p2,@p3,@p4)", idtran, idgl4, idclient, debit, credit)
        Return Scalar("SELECT MAX(idtrandet) FROM trandet")
    End Function

    ''' <summary>
    ''' Checks the client statement for one credit-nature savings account over the February period.
    ''' It expects the balance from before the period as a forward row, then a running balance after
    ''' each posted line.
    ''' </summary>
    <Fact>
    Public Sub AccountStatementCarriesForwardAndRunsTheBalance()
        EnsureAdmin()
        Dim idclient As Object = NewClient()
        Dim savings As Object = NewGL("SAVINGS", False)
        ' The register row ties the savings GL to this client. MAX(idaccount_register) is then
        ' read as its id, on the same assumption as NewLine.
        Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted, closed) VALUES (@p0,@p1,@p2,1,0)", ProjectID, savings, idclient)
        Dim idaccount As Object = Scalar("SELECT MAX(idaccount_register) FROM account_register")
        ' There are three lines on the savings GL, each given as date, debit, credit and
        ' cancelled. A 1,000 credit falls before the period. A 300 debit falls inside it. A 500
        ' debit inside the period is cancelled.
        For Each line As Object() In {New Object() {#1/10/2026#, 0D, 1000D, False}, New Object() {#2/5/2026#, 300D, 0D, False}, New Object() {#2/6/2026#, 500D, 0D, True}}
            Dim idtrandet As Object = NewLine(CDate(line(0)), savings, idclient, CDec(line(1)), CDec(line(2)), CBool(line(3)))
            ' Each line is linked to the register, so it counts toward this account rather than
            ' only toward the GL.
            Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES (@p0,@p1)", idtrandet, idaccount)
        Next

        Dim ds As New dsClientLedger
        ' Two rows are expected. The first is the forward row carrying the 1,000 from before the
        ' period, and the second is the 300 debit. The cancelled 500 line gives no row.
        Assert.Equal(2, Fill_StatementAccounts(ds.Tables("ClientStatement"), idclient.ToString(), #2/1/2026#, #2/28/2026#, "CREDIT"))
        Assert.Equal(STATEMENT_FORWARD, ds.Tables("ClientStatement").Rows(0)("doc_type"))
        ' Balances come back as text with two decimals, so they are compared as strings.
        Assert.Equal("1000.00", ds.Tables("ClientStatement").Rows(0)("balance"))
        Assert.Equal("300.00", ds.Tables("ClientStatement").Rows(1)("debit"))
        ' For a credit-nature account a debit lowers the balance: 1,000 forward minus 300 gives
        ' 700.
        Assert.Equal("700.00", ds.Tables("ClientStatement").Rows(1)("balance"))
        ' A credit-nature account is not on the debit statement.
        Assert.Equal(0, Fill_StatementAccounts(ds.Tables("ClientStatementDebit"), idclient.ToString(), #2/1/2026#, #2/28/2026#, "DEBIT"))
    End Sub

    ''' <summary>
    ''' Account Verification 5, Interest Computation: the days since the loan's last line are counted
    ''' to the server's date, also when this machine's date is another (a server in another time
    ''' zone).
    ''' </summary>
    <Fact>
    Public Sub InterestComputationCountsTheDaysToTheServersDate()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim idclient As Object = NewClient()
        ' Inserts a released, open loan of 5,000 on a new debit-nature LOAN GL, granted in early
        ' January.
        Exec("INSERT INTO loan (idproject, idclient, idgl4, loan_amount, total_loan_amount, terms, amortization, interest_rate, service_rate, addon, service_add_on, diminishing, posted, released, cancelled, closed, date_granted, maturity) " &
             "VALUES (@p0,@p1,@p2,5000,5000,12,450,12,0,0,0,0,1,1,0,0,'2026-01-05','2027-01-05')", ProjectID, idclient, NewGL("LOAN", True))
        ' Posts the 5,000 release on the loan's own GL and links it to the loan. This is the
        ' loan's last line, from which the days are counted.
        Exec("INSERT INTO trandet_loan (idtrandet, idloan) VALUES (@p0,(SELECT MAX(idloan) FROM loan))", NewLine(#1/5/2026#, Scalar("SELECT idgl4 FROM loan WHERE idloan=(SELECT MAX(idloan) FROM loan)"), idclient, 5000D, 0D))
        ' The session time zone is saved here so that the Finally block can restore it.
        Dim zone As Object = Scalar("SELECT @@session.time_zone")
        ' Chooses a session zone whose current date differs from this machine's date. If UTC+13 is
        ' already on another calendar day, +13:00 is used. Otherwise the local date equals the
        ' UTC+13 date, and -12:00, which lies 25 hours behind, must fall on an earlier day.
        Exec("SET time_zone=@p0", If(DateTime.UtcNow.AddHours(13).Date <> Now.Date, "+13:00", "-12:00"))
        Try
            ' CURDATE follows the session time zone just set, so this is the date the server sees.
            ' The next line confirms it differs from the local date.
            Dim server As Date = CDate(Scalar("SELECT CURDATE()"))
            Assert.NotEqual(Now.Date, server)
            ' The screen is opened through the menu handler and then found among the MDI children
            ' by its caption.
            Raise(main, "AccountVerification5ToolStripMenuItem_Click")
            Dim f As Form = main.MdiChildren.Single(Function(c) c.Text = "Account Verification 5")
            Application.DoEvents()
            ' The picker answer is set up before the search is clicked, so the client picker
            ' opened by the search gets this client's account name.
            AnswerPicker(Of frmSelectClient)(CStr(Scalar("SELECT account_name FROM client WHERE idclient=@p0", idclient)))
            CType(Field(f, "ButtonSearch"), Button).PerformClick()
            Application.DoEvents()
            Dim days As String = Nothing
            ' The dialog handler reads the day count and closes the dialog. If the days box is
            ' still blank, it first calls Form.OnShown through reflection so the dialog's Shown
            ' logic fills the box.
            OnDialog(Of frmInterestComputation)(Sub(d)
                                                    If d.TextBoxNumberDays.Text = "" Then GetType(Form).GetMethod("OnShown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(d, New Object() {EventArgs.Empty})
                                                    days = d.TextBoxNumberDays.Text
                                                    d.Close()
                                                End Sub)
            Raise(f, "ButtonInterestComputation_Click")
            ' The expected count is the server date minus the release date. For example, a server
            ' date of 4 February gives 30. MessagesText is added so that a failure shows what the
            ' screens reported.
            Assert.True(CStr((server - #1/5/2026#).Days) = days, days & " " & MessagesText())
        Finally
            ' Restoring the zone and closing the screens in Finally keeps a failure here from
            ' changing the server date or the open windows for later tests.
            Exec("SET time_zone=@p0", zone)
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' Account Verification 5, Interest Interface: OK without picking another account keeps the
    ''' interest account that was set.
    ''' </summary>
    <Fact>
    Public Sub InterestInterfaceOKKeepsTheSetAccount()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        ' The current interest_interface value is kept so it can be put back after the test.
        Dim before As String = GetVariableValues("interest_interface")
        Dim interest As String = CStr(NewGL("INTEREST", False))
        ' A new interest GL id is set as the interface value that the dialog should leave in
        ' place.
        SetVariableValues("interest_interface", interest)
        Try
            Raise(main, "AccountVerification5ToolStripMenuItem_Click")
            Dim f As Form = main.MdiChildren.Single(Function(c) c.Text = "Account Verification 5")
            Application.DoEvents()
            ' The dialog handler presses OK without picking another account.
            OnDialog(Of frmInterestInterface)(Sub(d) d.OK_Button.PerformClick())
            Raise(f, "ButtonInterestInterface_Click")
            ' The stored value must still be the id set above, not cleared or replaced by OK.
            Assert.True(interest = GetVariableValues("interest_interface"), MessagesText())
        Finally
            ' If the variable had no value before, "0" is written back instead of Nothing.
            SetVariableValues("interest_interface", If(before, "0"))
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub LoanStatementSplitsPrincipalInterestAndPassbookStartsAtTheChosenLine()
        EnsureAdmin()
        Dim idclient As Object = NewClient()
        Dim interest As Object = NewGL("INTEREST", False)
        ' The principal GL is debit-nature and names the interest GL as its interest account. This
        ' lets the statement split a payment into principal and interest.
        Dim principal As Object = NewGL("LOAN", True, interest)
        Exec("INSERT INTO loan (idproject, idclient, idgl4, loan_amount, posted, cancelled, closed, date_granted) VALUES (@p0,@p1,@p2,10000,1,0,0,'2026-01-05')", ProjectID, idclient, principal)
        Dim idloan As Object = Scalar("SELECT MAX(idloan) FROM loan")
        ' A 10,000 release debit and a 1,000 payment credit are posted on the principal GL, each
        ' linked to the loan.
        Dim release As Object = NewLine(#1/5/2026#, principal, idclient, 10000D, 0D)
        Exec("INSERT INTO trandet_loan (idtrandet, idloan) VALUES (@p0,@p1)", release, idloan)
        Dim pay As Object = NewLine(#2/5/2026#, principal, idclient, 0D, 1000D)
        Exec("INSERT INTO trandet_loan (idtrandet, idloan) VALUES (@p0,@p1)", pay, idloan)
        Dim idtran As Object = Scalar("SELECT idtran FROM trandet WHERE idtrandet=@p0", pay)
        ' A 100 interest credit is added to the payment's own transaction and linked to the same
        ' loan.
        Dim pay_interest As Object = NewLine(#2/5/2026#, interest, idclient, 0D, 100D, False, idtran)
        Exec("INSERT INTO trandet_loan (idtrandet, idloan) VALUES (@p0,@p1)", pay_interest, idloan)

        Dim ds As New dsClientLedger
        ' Over the whole year two rows are expected, the release and the payment. The interest
        ' line shares the payment's transaction and is folded into that row instead of making a
        ' third. The "X" argument is passed through as given.
        Assert.Equal(2, Fill_StatementLoans(ds.Tables("LoanStatement"), idclient.ToString(), "X", #1/1/2026#, #12/31/2026#))
        Assert.Equal("10000.00", ds.Tables("LoanStatement").Rows(0)("balance"))
        ' Only principal moves the balance: 10,000 minus the 1,000 paid gives 9,000. The 100
        ' interest does not lower it.
        Assert.Equal("9000.00", ds.Tables("LoanStatement").Rows(1)("balance"))
        Assert.Equal(100D, CDec(ds.Tables("LoanStatement").Rows(1)("interest_pay")))
        ' The payment column is principal plus interest: 1,000 plus 100 gives 1,100.
        Assert.Equal(1100D, CDec(ds.Tables("LoanStatement").Rows(1)("payment")))

        ' The passbook prints from the payment, on line 5.
        Dim pb As New dsPassbookLoans
        Assert.Equal(1, Fill_PassbookLoan(pb.Tables("PassbookLoans"), idloan.ToString(), pay.ToString(), 5))
        Assert.Equal("5", pb.Tables("PassbookLoans").Rows(0)("line_number"))
        ' The passbook row repeats the statement's figures: 9,000 still owed and 1,100 paid in
        ' all.
        Assert.Equal("9000.00", pb.Tables("PassbookLoans").Rows(0)("balance"))
        Assert.Equal("1100.00", pb.Tables("PassbookLoans").Rows(0)("total_pay"))
    End Sub

    <Fact>
    Public Sub PassbookNamePageSkipsTheCenterFold()
        Dim ds As New dsPassbookName
        ' Four strings are given, one of them empty, with the numeric arguments 3, 3 and 5 and
        ' True. The return of 3 matches the three non-empty strings.
        Assert.Equal(3, Fill_PassbookName(ds.Tables("PassbookName"), New String() {"BRANCH", "", "JUAN", "ADDRESS"}, 3, 3, 5, True))
        ' Lines 1-2 blank, BRANCH on 3, fold lines 4-5 blank, JUAN on 6, ADDRESS on 7.
        Assert.Equal(7, ds.Tables("PassbookName").Rows.Count)
        Assert.Equal("BRANCH", ds.Tables("PassbookName").Rows(2)("line_print"))
        Assert.Equal("JUAN", ds.Tables("PassbookName").Rows(5)("line_print"))
    End Sub

    <Fact>
    Public Sub StatementRefusesAMissingClientAndAReversedPeriod()
        EnsureAdmin()
        Using f As New frmReportClientStatement4
            ' A new screen has no client set, so the report is refused before any period is
            ' checked.
            Assert.False(f.ShowReport())
            f.idclient_pass = NewClient()
            f.DateTimePickerFrom.Value = #3/1/2026#
            ' The From date is after the To date, so the period is reversed.
            f.DateTimePickerTo.Value = #2/1/2026#
            Dim shown As Integer = Messages.Count
            Assert.False(f.ShowReport())
            ' The refusal must show exactly one message, counted against the total taken just
            ' before.
            Assert.Equal(shown + 1, Messages.Count)
            f.DateTimePickerTo.Value = #3/31/2026#
            ' With the client set and To moved to the end of March, the period runs forward and
            ' the report is shown.
            Assert.True(f.ShowReport())
        End Using
    End Sub

    <Fact>
    Public Sub VerificationMenuOpensEachScreenOnce()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        ' Each menu handler is paired with the caption of the window it should open.
        Dim items As New Dictionary(Of String, String) From {
            {"AccountVerification3ToolStripMenuItem_Click", "Account Verification 3"},
            {"AccountVerification4ToolStripMenuItem_Click", "Account Verification 4"},
            {"AccountVerification5ToolStripMenuItem_Click", "Account Verification 5"},
            {"AccountVerification7ToolStripMenuItem_Click", "Account Verification 7"},
            {"AccountVerification8ToolStripMenuItem_Click", "Account Verification 8"}}
        Try
            For Each item As KeyValuePair(Of String, String) In items
                Raise(main, item.Key)
                Assert.Contains(main.MdiChildren, Function(c) c.Text = item.Value)
            Next
            ' Opening Account Verification 4 a second time must bring back the open window,
            ' leaving one child with that caption, not two.
            Raise(main, "AccountVerification4ToolStripMenuItem_Click")
            Assert.Equal(1, main.MdiChildren.Count(Function(c) c.Text = "Account Verification 4"))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub ClientScreensShowWhoMadeTheClientAndClose()
        Dim main As MDIParent1 = MainWindow()
        Dim idclient As Object = NewClient()
        ' The client's creator is set to the logged-in user, so each screen's Created by box
        ' should show that user's name.
        Exec("UPDATE client SET idusers=@p0 WHERE idclient=@p1", gsUserID, idclient)
        For Each item As String In {"AccountVerification4", "AccountVerification5", "AccountVerification7", "AccountVerification8", "Clients"}
            ' The menu item itself is clicked rather than its handler being raised. The new screen
            ' is taken as the last MDI child.
            CType(Field(main, item & "ToolStripMenuItem"), ToolStripMenuItem).PerformClick()
            Dim f As Form = main.MdiChildren.Last()
            Application.DoEvents()
            AnswerPicker(Of frmSelectClient)(CStr(Scalar("SELECT account_name FROM client WHERE idclient=@p0", idclient)))
            CType(Field(f, "ButtonSearch"), Button).PerformClick()
            Assert.Equal(Scalar("SELECT user_name FROM users WHERE idusers=@p0", gsUserID), CType(Field(f, "TextBoxCreatedby"), TextBox).Text)
            f.Close()
            ' Closing a non-modal form disposes it, so IsDisposed confirms each screen really
            ' closed rather than cancelling the close.
            Assert.True(f.IsDisposed, item & " " & MessagesText())
        Next
    End Sub

    <Fact>
    Public Sub VerificationShowsTheClientsAccountsAndLoans()
        EnsureAdmin()
        Dim idclient As Object = NewClient()
        Dim savings As Object = NewGL("SAVINGS", False)
        Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted, closed) VALUES (@p0,@p1,@p2,1,0)", ProjectID, savings, idclient)
        Dim idaccount As Object = Scalar("SELECT MAX(idaccount_register) FROM account_register")
        ' One posted 1,000 deposit is linked to the client's savings register.
        Dim deposit As Object = NewLine(#1/10/2026#, savings, idclient, 0D, 1000D)
        Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES (@p0,@p1)", deposit, idaccount)
        Dim principal As Object = NewGL("LOAN", True)
        ' The loan row fills every amount and rate column the screens read, with a 5,000 principal
        ' and no interest or service.
        Exec("INSERT INTO loan (idproject, idclient, idgl4, loan_amount, total_loan_amount, principal, interest, service_fee, terms, amortization, interest_rate, service_rate, service_amount, addon, service_add_on, diminishing, posted, released, cancelled, closed, date_granted, maturity) " &
             "VALUES (@p0,@p1,@p2,5000,5000,5000,0,0,12,450,12,0,0,0,0,0,1,1,0,0,'2026-01-05','2027-01-05')", ProjectID, idclient, principal)
        Dim release As Object = NewLine(#1/5/2026#, principal, idclient, 5000D, 0D)
        ' The 5,000 release is linked to the loan just inserted.
        Exec("INSERT INTO trandet_loan (idtrandet, idloan) VALUES (@p0,(SELECT MAX(idloan) FROM loan))", release)

        ' Public and non-public members are both searched, so each screen type's fields and
        ' methods are found whatever their access level.
        Const flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        For Each screen As Type In {GetType(frmClientVerification), GetType(frmClientVerification3), GetType(frmClientVerification5),
                                    GetType(frmClientVerification6), GetType(frmClientVerification7), GetType(frmClientVerification8)}
            Using f As Form = CType(Activator.CreateInstance(screen), Form)
                f.Show()
                Pump(1000)
                ' The client is set straight on the screen's fields and RefreshClient is called,
                ' skipping the picker. Every listed type must have these members, or GetField
                ' returns Nothing and the test fails.
                screen.GetField("Client_ID", flags).SetValue(f, CInt(idclient))
                screen.GetField("loaded_data", flags).SetValue(f, True)
                screen.GetMethod("RefreshClient", flags).Invoke(f, Nothing)
                Application.DoEvents()
                ' The accounts tab is not the one shown, so its lists are checked rather than its grid.
                Assert.Equal(1, CType(screen.GetField("myBindingSourceAccounts", flags).GetValue(f), BindingSource).Count)
                ' One register, one deposit line and one loan are expected on every screen type.
                Assert.Equal(1, CType(screen.GetField("myDataSetAccountsDetails", flags).GetValue(f), DataSet).Tables(0).Rows.Count)
                Assert.Equal(1, CType(screen.GetField("myDataSetLoans", flags).GetValue(f), DataSet).Tables(0).Rows.Count)
                f.Close()
            End Using
        Next
    End Sub

    ''' <summary>
    ''' A loan released by a voucher (not a forward balance, FL) starts from its amortized interest
    ''' and its service at the loan's rate, as its first row, on every verification screen.
    ''' </summary>
    <Fact>
    Public Sub VerificationStartsAReleasedLoanFromItsAmortizationAndService()
        EnsureAdmin()
        Dim idclient As Object = NewClient()
        Dim interest As Object = NewGL("INTEREST", False)
        Dim principal As Object = NewGL("LOAN", True, interest)
        ' The loan has 5,000 principal, no interest or service amount stored, and a service_rate
        ' of 2.
        Exec("INSERT INTO loan (idproject, idclient, idgl4, loan_amount, total_loan_amount, principal, interest, service_fee, terms, amortization, interest_rate, service_rate, service_amount, addon, service_add_on, diminishing, posted, released, cancelled, closed, date_granted, maturity) " &
             "VALUES (@p0,@p1,@p2,5000,5000,5000,0,0,12,450,12,2,0,0,0,0,1,1,0,0,'2026-01-05','2027-01-05')", ProjectID, idclient, principal)
        Dim idloan As Object = Scalar("SELECT MAX(idloan) FROM loan")
        ' Two amortization rows of 2,500 principal and 300 interest each make 5,000 principal and
        ' 600 interest in all.
        Exec("INSERT INTO amort (idproject, idloan, pay_order, date_payment, principal, interest) VALUES (@p0,@p1,1,'2026-02-05',2500,300),(@p0,@p1,2,'2026-03-05',2500,300)", ProjectID, idloan)
        ' The release, then one receipt paying 500 principal and 100 interest.
        Dim release As Object = NewLine(#1/5/2026#, principal, idclient, 5000D, 0D)
        Dim receipt As Object = NewLine(#2/5/2026#, principal, idclient, 0D, 500D)
        ' A 100 interest credit joins the receipt's transaction, so the receipt pays 500 principal
        ' and 100 interest.
        NewLine(#2/5/2026#, interest, idclient, 0D, 100D, False, Scalar("SELECT idtran FROM trandet WHERE idtrandet=@p0", receipt))
        ' Each transaction gets its own used JV document number. The UPDATE must follow its own
        ' INSERT, because LAST_INSERT_ID returns the doc_num row just added.
        For Each idtrandet As Object In {release, receipt}
            Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,(SELECT iddoc_type FROM doc_type WHERE doc_type='JV'),@p1,1)", ProjectID, Unique(""))
            Exec("UPDATE tran t JOIN trandet td ON td.idtran=t.idtran SET t.iddoc_num=LAST_INSERT_ID() WHERE td.idtrandet=@p0", idtrandet)
        Next
        ' The self-join on idtran links every line of the release and receipt transactions to the
        ' loan. This includes the interest line, whose id was not kept.
        Exec("INSERT INTO trandet_loan (idtrandet, idloan) SELECT td.idtrandet, @p2 FROM trandet td JOIN trandet t2 ON t2.idtran=td.idtran WHERE t2.idtrandet IN (@p0,@p1)", release, receipt, idloan)

        Const flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        Dim shown As New List(Of String)
        For Each screen As Type In {GetType(frmClientVerification), GetType(frmClientVerification3), GetType(frmClientVerification5),
                                    GetType(frmClientVerification6), GetType(frmClientVerification7), GetType(frmClientVerification8)}
            Using f As Form = CType(Activator.CreateInstance(screen), Form)
                f.Show()
                Pump(1000)
                screen.GetField("Client_ID", flags).SetValue(f, CInt(idclient))
                screen.GetField("loaded_data", flags).SetValue(f, True)
                screen.GetMethod("RefreshClient", flags).Invoke(f, Nothing)
                Application.DoEvents()
                ' Each screen's name is kept with its service balance, so one assertion can show
                ' every screen's value at once when any differs.
                shown.Add(screen.Name & " " & CType(Field(f, "TextBoxServiceBalance"), TextBox).Text)
                f.Close()
            End Using
        Next
        ' Every screen must show 100.00, which equals the 5,000 loan at the service_rate of 2
        ' taken as a percent.
        Assert.Equal(String.Join(vbLf, {"frmClientVerification 100.00", "frmClientVerification3 100.00", "frmClientVerification5 100.00",
                                        "frmClientVerification6 100.00", "frmClientVerification7 100.00", "frmClientVerification8 100.00"}), String.Join(vbLf, shown))
    End Sub

    ''' <summary>Account Verification 8 totals the debits of the chosen loan's ledger.</summary>
    <Fact>
    Public Sub AccountVerification8TotalsTheLoansLedgerDebits()
        EnsureAdmin()
        Dim idclient As Object = NewClient()
        Dim principal As Object = NewGL("LOAN", True)
        Exec("INSERT INTO loan (idproject, idclient, idgl4, loan_amount, total_loan_amount, terms, amortization, service_rate, addon, service_add_on, diminishing, posted, released, cancelled, closed, date_granted, maturity) " &
             "VALUES (@p0,@p1,@p2,5000,5000,12,450,0,0,0,0,1,1,0,0,'2026-01-05','2027-01-05')", ProjectID, idclient, principal)
        Dim release As Object = NewLine(#1/5/2026#, principal, idclient, 5000D, 0D)
        Exec("INSERT INTO trandet_loan (idtrandet, idloan) VALUES (@p0,(SELECT MAX(idloan) FROM loan))", release)
        Using f As New frmClientVerification8
            f.Show()
            Pump(1000)
            ' Client_ID is set directly, then the loans are filled before the loan details.
            SetField(f, "Client_ID", CInt(idclient))
            CallPrivate(f, "FillDataLoans")
            CallPrivate(f, "FillDataLoansDetails")
            ' The release is the only debit on the loan's ledger, so the total is 5,000, shown
            ' with a thousands separator.
            Assert.Equal("5,000.00", CType(Field(f, "TextBoxDebitBalance"), TextBox).Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub LoanHistoryPaymentCountsTheFinesAndPrints()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim idclient As Object = NewClient()
        Dim principal As Object = NewGL("LOAN", True)
        Dim fines As Object = NewGL("FINES", False)
        ' The loan GL names the FINES GL as its fines account.
        Exec("UPDATE gl4 SET fines=@p0 WHERE idgl4=@p1", fines, principal)
        ' Unlike the other loans here, this one is inserted with closed set to 1.
        Exec("INSERT INTO loan (idproject, idclient, idgl4, loan_amount, total_loan_amount, terms, amortization, service_rate, addon, service_add_on, diminishing, posted, released, cancelled, closed, date_granted, maturity) " &
             "VALUES (@p0,@p1,@p2,5000,5000,12,450,0,0,0,0,1,1,0,1,'2026-01-05','2027-01-05')", ProjectID, idclient, principal)
        ' The release, then one receipt paying 500 principal and 100 fines.
        Dim release As Object = NewLine(#1/5/2026#, principal, idclient, 5000D, 0D)
        Dim receipt As Object = NewLine(#2/5/2026#, principal, idclient, 0D, 500D)
        ' A 100 fines credit joins the receipt's transaction.
        NewLine(#2/5/2026#, fines, idclient, 0D, 100D, False, Scalar("SELECT idtran FROM trandet WHERE idtrandet=@p0", receipt))
        For Each idtrandet As Object In {release, receipt}
            Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,(SELECT iddoc_type FROM doc_type WHERE doc_type='JV'),@p1,1)", ProjectID, Unique(""))
            Exec("UPDATE tran t JOIN trandet td ON td.idtran=t.idtran SET t.iddoc_num=LAST_INSERT_ID() WHERE td.idtrandet=@p0", idtrandet)
        Next
        ' The self-join links every line of both transactions, the fines line included, to the
        ' newest loan.
        Exec("INSERT INTO trandet_loan (idtrandet, idloan) SELECT td.idtrandet, (SELECT MAX(idloan) FROM loan) FROM trandet td JOIN trandet t2 ON t2.idtran=td.idtran WHERE t2.idtrandet IN (@p0,@p1)", release, receipt)
        Try
            For Each item As String In {"AccountVerification", "AccountVerification5", "AccountVerification4", "AccountVerification7", "AccountVerification8"}
                Raise(main, item & "ToolStripMenuItem_Click")
                Dim f As Form = main.MdiChildren.Last()
                Application.DoEvents()
                AnswerPicker(Of frmSelectClient)(CStr(Scalar("SELECT account_name FROM client WHERE idclient=@p0", idclient)))
                CType(Field(f, "ButtonSearch"), Button).PerformClick()
                ' The Loan History tab is selected and its SelectionChanged handler raised
                ' directly, so the detail grid fills for the selected loan.
                CType(Field(f, "TabControl1"), TabControl).SelectedTab = CType(Field(f, "TabPageLoanHistory"), TabPage)
                Application.DoEvents()
                Raise(f, "DataGridViewLoanHistory_SelectionChanged")
                Dim detail As DataGridView = CType(Field(f, "DataGridViewLoanHistoryDetail"), DataGridView)
                ' Detail row 1 is the receipt: 500 principal plus 100 fines gives a payment of
                ' 600. Row 0 is the release.
                Assert.Equal(600.0, CDbl(detail.Rows(1).Cells("payment_h").Value))
                Dim printed As Boolean = False
                ' The handler only records that the loan passbook printing dialog opened, then
                ' closes it.
                OnDialog(Of frmPrintingPassbookLoans)(Sub(d)
                                                          printed = True
                                                          d.Close()
                                                      End Sub)
                Raise(f, "ButtonPrintLoanHistory_Click")
                Assert.True(printed, item & " " & MessagesText())
                f.Close()
            Next
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub AccountVerification2ShowsTheShareLoanAndSavingsPassbooks()
        EnsureAdmin()
        Dim idclient As Object = NewClient()
        Dim share As Object = NewGL("SHARE", False)
        Dim savings As Object = NewGL("SAVINGS", False)
        ' The share and savings flags are set on the two GLs, so the screen can sort their lines
        ' into the share and savings passbooks.
        Exec("UPDATE gl4 SET share=1 WHERE idgl4=@p0", share)
        Exec("UPDATE gl4 SET savings=1 WHERE idgl4=@p0", savings)
        ' Each entry is GL, date, debit and credit: a 500 share credit, a 300 savings credit, and
        ' a 100 savings debit a month later.
        For Each line As Object() In {New Object() {share, #1/5/2026#, 0D, 500D}, New Object() {savings, #1/5/2026#, 0D, 300D}, New Object() {savings, #2/1/2026#, 100D, 0D}}
            ' Each pass inserts its own register and links its line to it. The two savings lines
            ' therefore sit on two registers, giving three accounts in all.
            Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted, closed) VALUES (@p0,@p1,@p2,1,0)", ProjectID, line(0), idclient)
            Dim idtrandet As Object = NewLine(CDate(line(1)), line(0), idclient, CDec(line(2)), CDec(line(3)))
            Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES (@p0,(SELECT MAX(idaccount_register) FROM account_register))", idtrandet)
        Next
        Dim principal As Object = NewGL("LOAN", True)
        Exec("INSERT INTO loan (idproject, idclient, idgl4, loan_amount, posted, cancelled, closed, date_granted) VALUES (@p0,@p1,@p2,2000,1,0,0,'2026-01-05')", ProjectID, idclient, principal)
        Dim release As Object = NewLine(#1/5/2026#, principal, idclient, 2000D, 0D)
        Exec("INSERT INTO trandet_loan (idtrandet, idloan) VALUES (@p0,(SELECT MAX(idloan) FROM loan))", release)

        Using f As New frmClientVerificationDALRENO
            f.Show()
            ' Events are pumped for about a second so the shown screen finishes loading before its
            ' fields are set.
            For k As Integer = 1 To 20
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Next
            Const flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            f.GetType().GetField("Client_ID", flags).SetValue(f, CInt(idclient))
            f.GetType().GetField("loaded_data", flags).SetValue(f, True)
            f.GetType().GetMethod("RefreshClient", flags).Invoke(f, Nothing)
            Dim capcon As DataTable = CType(f.GetType().GetField("capconloan", flags).GetValue(f), DataSet).Tables("CapconLoan")
            ' One date: 500 share capital paid and 2,000 loan released.
            Assert.Equal(1, capcon.Rows.Count)
            Assert.Equal(500.0, CDbl(capcon.Rows(0)("balance_capcon")))
            Assert.Equal(2000.0, CDbl(capcon.Rows(0)("balance_loan")))
            Dim savingsTime As DataTable = CType(f.GetType().GetField("ds_savingstime", flags).GetValue(f), DataSet).Tables("SavingsTime")
            Assert.Equal(2, savingsTime.Rows.Count)
            ' The savings rows run 300, then 300 minus 100, which gives 200 on the second row.
            Assert.Equal(200.0, CDbl(savingsTime.Rows(1)("balance_savings")))
            Assert.Equal(3, CType(f.GetType().GetField("myBindingSourceAccounts", flags).GetValue(f), BindingSource).Count)
            f.Close()
        End Using
    End Sub

    ''' <summary>A client with a savings account (savings flag on its GL) and two posted lines.</summary>
    Private Shared Function NewSaver(ByRef idaccount As Object, ByRef lines As Object()) As Object
        ' The GL gets the savings flag, then one register for the client holds both lines. The
        ' register id and the two line ids are returned through the ByRef arguments.
        Dim idclient As Object = NewClient()
        Dim savings As Object = NewGL("SAVINGS", False)
        Exec("UPDATE gl4 SET savings=1 WHERE idgl4=@p0", savings)
        Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted, closed) VALUES (@p0,@p1,@p2,1,0)", ProjectID, savings, idclient)
        idaccount = Scalar("SELECT MAX(idaccount_register) FROM account_register")
        ' A 1,000 deposit is followed a month later by a 250 withdrawal.
        lines = {NewLine(#1/10/2026#, savings, idclient, 0D, 1000D), NewLine(#2/10/2026#, savings, idclient, 250D, 0D)}
        For Each idtrandet As Object In lines
            Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES (@p0,@p1)", idtrandet, idaccount)
            ' Each line's transaction gets a used JV document number. The UPDATE reads
            ' LAST_INSERT_ID from the doc_num insert just before it.
            Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,(SELECT iddoc_type FROM doc_type WHERE doc_type='JV'),@p1,1)", ProjectID, Unique(""))
            Exec("UPDATE tran t JOIN trandet td ON td.idtran=t.idtran SET t.iddoc_num=LAST_INSERT_ID() WHERE td.idtrandet=@p0", idtrandet)
        Next
        Return idclient
    End Function

    <Fact>
    Public Sub LedgerPrintsTheChosenAccountsLines()
        Dim idaccount As Object = Nothing, lines As Object() = Nothing
        Dim idclient As Object = NewSaver(idaccount, lines)
        Dim main As MDIParent1 = MainWindow()
        Try
            Raise(main, "AccountVerification3ToolStripMenuItem_Click")
            Dim f As frmClientVerification = main.MdiChildren.OfType(Of frmClientVerification)().Single()
            Application.DoEvents()
            AnswerPicker(Of frmSelectClient)(CStr(Scalar("SELECT account_name FROM client WHERE idclient=@p0", idclient)))
            f.ButtonSearch.PerformClick()
            ' Showing the accounts tab brings up the chosen account's lines.
            f.TabControl1.SelectedTab = f.TabPageAccounts
            Application.DoEvents()
            ' Both of the saver's lines appear in the accounts grid.
            Assert.Equal(2, f.DataGridViewAccountsDetails.Rows.Count)
            ' Under subscription plan B (an installation not registered otherwise) the screen prints
            ' no ledger; the ledger form prints the same grid from the chosen line.
            Assert.Equal(gsSubscription_Plan <> "B", f.ButtonPrintLedger.Enabled)
            Using ledger As New frmPrintingLedgerAccounts
                ' The ledger is given the register, the first line to print from, the starting
                ' line number and the grid it prints from.
                ledger.idaccount_register_pass = idaccount
                ledger.idtrandet_pass = lines(0)
                ledger.line_number_pass = "1"
                ledger.dgvTrandet_pass = f.DataGridViewAccountsDetails
                ledger.Show()
                ' The ledger's lines per page, as Printing Setup keeps them.
                Exec("INSERT IGNORE INTO printerset (doc_type, description, font, font_size, page1, page2, centerfold, starting_line) VALUES ('ACCOUNT LEDGER','ACCOUNT LEDGER','Courier New',9,20,20,2,0)")
                Raise(ledger, "ButtonRefresh_Click")
                Dim printed As New List(Of String)
                For Each row As DataRow In CType(Field(ledger, "myDataSetProcessed"), DataSet).Tables("PassbookAccounts").Rows
                    ' Rows without a balance are skipped. Concatenating with "" turns a DBNull
                    ' balance into an empty string, so blank rows do not count.
                    If row("balance") & "" <> "" Then printed.Add(row("line_number") & ":" & row("credit") & "/" & row("debit") & "/" & row("balance"))
                Next
                Assert.Equal({"1:1,000.00//1,000.00", "2:/250.00/750.00"}, printed.ToArray())
            End Using
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub AccountVerification2PrintsTheSavingsPassbookFromTheChosenDate()
        Dim idaccount As Object = Nothing, lines As Object() = Nothing
        Dim idclient As Object = NewSaver(idaccount, lines)
        Using f As New frmClientVerificationDALRENO
            f.Show()
            Application.DoEvents()
            SetField(f, "Client_ID", CInt(idclient))
            SetField(f, "loaded_data", True)
            CallPrivate(f, "RefreshClient")
            f.TabControl1.SelectedTab = f.TabPageSavingsTime
            Application.DoEvents()
            ' Selecting row 1 chooses the 250 withdrawal, the second savings line, as the passbook
            ' start.
            f.DataGridViewSavingsTime.CurrentCell = f.DataGridViewSavingsTime.Rows(1).Cells("doc_date1")
            f.TextBoxLineNumberSavings.Text = "4"
            Dim given As String = ""
            ' The dialog handler records the register, line and line number the dialog received,
            ' then closes it.
            OnDialog(Of frmPrintingPassbookAccounts)(Sub(d)
                                                         given = Field(d, "idaccount_register") & "/" & Field(d, "idtrandet") & "/" & Field(d, "line_number")
                                                         d.Close()
                                                     End Sub)
            f.ButtonPrintPassbookSavings.PerformClick()
            ' The dialog must get the chosen account, the second line's id and line number 4 as
            ' typed.
            Assert.Equal(idaccount & "/" & lines(1) & "/4", given)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AccountVerification2RunsTheBalanceOfTheChosenAccount()
        Dim main As MDIParent1 = MainWindow()
        Dim idaccount As Object = Nothing, lines As Object() = Nothing
        Dim idclient As Object = NewSaver(idaccount, lines)
        Try
            Raise(main, "AccountVerificationDesign2ToolStripMenuItem_Click")
            Dim f As frmClientVerificationDALRENO = main.MdiChildren.OfType(Of frmClientVerificationDALRENO)().Single()
            Application.DoEvents()
            AnswerPicker(Of frmSelectClient)(CStr(Scalar("SELECT account_name FROM client WHERE idclient=@p0", idclient)))
            f.ButtonSearch.PerformClick()
            f.TabControl1.SelectedTab = f.TabPageAccounts
            Application.DoEvents()
            ' 1,000 deposited, then 250 withdrawn.
            Assert.Equal({"1,000.00", "750.00"}, f.DataGridViewAccountsDetails.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("balance").FormattedValue)).ToArray())
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub AccountVerification3ClosesWithALoanShown()
        Dim main As MDIParent1 = MainWindow()
        Dim idclient As Object = NewClient()
        Exec("INSERT INTO loan (idproject, idclient, idgl4, loan_amount, total_loan_amount, terms, amortization, service_rate, addon, service_add_on, diminishing, posted, released, cancelled, closed, date_granted, maturity) " &
             "VALUES (@p0,@p1,@p2,5000,5000,12,450,0,0,0,0,1,1,0,0,'2026-01-05','2027-01-05')", ProjectID, idclient, NewGL("LOAN", True))
        Exec("INSERT INTO trandet_loan (idtrandet, idloan) VALUES (@p0,(SELECT MAX(idloan) FROM loan))", NewLine(#1/5/2026#, Scalar("SELECT idgl4 FROM loan WHERE idloan=(SELECT MAX(idloan) FROM loan)"), idclient, 5000D, 0D))
        main.AccountVerification3ToolStripMenuItem.PerformClick()
        Dim f As frmClientVerification = main.MdiChildren.OfType(Of frmClientVerification)().Single()
        Application.DoEvents()
        AnswerPicker(Of frmSelectClient)(CStr(Scalar("SELECT account_name FROM client WHERE idclient=@p0", idclient)))
        f.ButtonSearch.PerformClick()
        ' The search must show the client's one loan before the screen is closed.
        Assert.Equal(1, f.DataGridViewLoans.Rows.Count)
        ' Messages are cleared so only messages raised by closing are counted.
        Messages.Clear()
        ' Mono's grids raised SelectionChanged while the closing screen was taken down.
        f.Close()
        Application.DoEvents()
        Assert.Equal("", MessagesText())
    End Sub

    <Fact>
    Public Sub LineNumberBoxRefusesABlankLine()
        Dim main As MDIParent1 = MainWindow()
        Try
            For Each item As String In {"AccountVerification3ToolStripMenuItem_Click", "AccountVerification5ToolStripMenuItem_Click"}
                ' The children are recorded before the menu handler runs, so Except finds the one
                ' window it opened.
                Dim before As Form() = main.MdiChildren
                Raise(main, item)
                Dim f As Form = main.MdiChildren.Except(before).Single()
                CType(Field(f, "TextBoxLineNumber"), TextBox).Text = ""
                Dim leaving As New System.ComponentModel.CancelEventArgs
                ' A blank line number must cancel validation, so focus stays in the box.
                Raise(f, "TextBoxLineNumber_Validating", leaving)
                Assert.True(leaving.Cancel, item)
                f.Close()
            Next
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' A line the ledger cannot build (a posted line with no document number) stops the build; the
    ''' page printed then holds none of the lines built before it, not a part of the ledger.
    ''' </summary>
    <Fact>
    Public Sub LedgerPrintsNoPartOfThePageWhenALineCannotBeBuilt()
        Dim main As MDIParent1 = MainWindow()
        Dim idaccount As Object = Nothing, lines As Object() = Nothing
        Dim idclient As Object = NewSaver(idaccount, lines)
        Dim savings As Object = Scalar("SELECT idgl4 FROM account_register WHERE idaccount_register=@p0", idaccount)
        ' A third posted 50 credit is linked to the register without a document number. This gives
        ' the ledger a line it cannot build.
        Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES (@p0,@p1)", NewLine(#3/10/2026#, savings, idclient, 0D, 50D), idaccount)
        Try
            Raise(main, "AccountVerification3ToolStripMenuItem_Click")
            Dim f As frmClientVerification = main.MdiChildren.OfType(Of frmClientVerification)().Single()
            Application.DoEvents()
            AnswerPicker(Of frmSelectClient)(CStr(Scalar("SELECT account_name FROM client WHERE idclient=@p0", idclient)))
            f.ButtonSearch.PerformClick()
            f.TabControl1.SelectedTab = f.TabPageAccounts
            Application.DoEvents()
            ' The grid still lists all three lines, the one without a document number included.
            Assert.Equal(3, f.DataGridViewAccountsDetails.Rows.Count)
            Using ledger As New frmPrintingLedgerAccounts
                ledger.idaccount_register_pass = idaccount
                ledger.idtrandet_pass = lines(0)
                ledger.line_number_pass = "1"
                ledger.dgvTrandet_pass = f.DataGridViewAccountsDetails
                ledger.Show()
                Exec("INSERT IGNORE INTO printerset (doc_type, description, font, font_size, page1, page2, centerfold, starting_line) VALUES ('ACCOUNT LEDGER','ACCOUNT LEDGER','Courier New',9,20,20,2,0)")
                Raise(ledger, "ButtonRefresh_Click")
                ' The output files are listed before printing, so the single new file can be told
                ' apart afterwards.
                Dim before As String() = IO.Directory.GetFiles(Global.PririBex.Stubs.PrinterOutput.OutputFolder())
                Raise(ledger, "ButtonPrint_Click")
                Dim printed As String = IO.File.ReadAllText(IO.Directory.GetFiles(Global.PririBex.Stubs.PrinterOutput.OutputFolder()).Except(before).Single())
                ' Neither amount of the two lines that were built appears on the printed page.
                Assert.DoesNotContain("1,000.00", printed)
                Assert.DoesNotContain("750.00", printed)
            End Using
        Finally
            CloseChildren(main)
        End Try
    End Sub

End Class
