''' <summary>
''' Computation: savings interest balances, the dividend/patronage refund distribution per member,
''' the reports they print and the menu items. Each test makes its own client and figures.
''' </summary>
Public Class ComputationTests

    ''' <summary>
    ''' Gives the client a fresh code from Unique, so the lookup right after finds exactly this row.
    ''' The client is created open, with the damayan flag as passed, and its id is returned in
    ''' whatever form Scalar gives it.
    ''' </summary>
    Private Shared Function NewClient(ByVal damayan As Boolean) As Object
        Dim code As String = Unique("C")
        Exec("INSERT INTO client (idproject, client_code, account_name, closed, damayan_member) VALUES (@p0,@p1,@p2,0,@p3)", ProjectID, code, "COMP " & code, damayan)
        Return Scalar("SELECT idclient FROM client WHERE client_code=@p0", code)
    End Function

    ''' <summary>The next document picker of type T takes the number code (the first one when Nothing).</summary>
    Private Shared Sub PickDocument(Of T As Form)(ByVal code As String)
        ' The handler is registered before the caller opens the picker. It then acts on that
        ' dialog instance of type T when the dialog appears.
        OnDialog(Of T)(Sub(d)
                           Dim grid As DataGridView = PickerList(d)
                           For Each r As DataGridViewRow In grid.Rows
                               ' With a code, the current cell moves to the matching row; if
                               ' several rows match, the last one wins. With Nothing no row can
                               ' match, so the current cell stays where the picker put it.
                               If code IsNot Nothing AndAlso CStr(r.Cells("doc_num1").Value) = code Then grid.CurrentCell = r.Cells("doc_num1")
                           Next
                           ' ButtonSelect is reached by name through Field because T is only known
                           ' to be a Form.
                           CType(Field(d, "ButtonSelect"), Button).PerformClick()
                       End Sub)
    End Sub

    <Fact>
    Public Sub SavingsInterestAveragesTheDailyBalancesOfTheMonth()
        EnsureAdmin()
        ' The client is not a damayan member. Only its savings account matters here.
        Dim idclient As Object = NewClient(False)
        Dim code As String = Unique("S")
        ' The gl4 has debit=0, and a credit here raises the balance: the 1,000 credit below gives
        ' a 1,000 balance.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit) VALUES (@p0,@p1,@p1,0)", ProjectID, code)
        Dim idgl4 As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        ' Adds a posted, open register entry for this client under that gl4. Its id is read back
        ' as the highest id, which holds only if no other insert lands in between.
        Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted, closed) VALUES (@p0,@p1,@p2,1,0)", ProjectID, idgl4, idclient)
        Dim idaccount As Object = Scalar("SELECT MAX(idaccount_register) FROM account_register")
        ' A posted line of an account of this client.
        Dim post = Sub(account As Object, day As Date, debit As Decimal, credit As Decimal)
                       ' Each call writes a posted tran with one line and links the line to the
                       ' given register. The MAX subqueries tie each row to the one written just
                       ' before it, so these three statements must run in this order with nothing
                       ' interleaved.
                       Exec("INSERT INTO tran (idproject, doc_date, posted, cancelled) VALUES (@p0,@p1,1,0)", ProjectID, day)
                       Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES ((SELECT MAX(idtran) FROM tran),@p0,@p1,@p2,@p3)", idgl4, idclient, debit, credit)
                       Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES ((SELECT MAX(idtrandet) FROM trandet),@p0)", account)
                   End Sub
        ' 1,000 before January, 300 more on 21 January: 20 days at 1,000 and 11 at 1,300.
        post(idaccount, #12/15/2025#, 0D, 1000D)
        post(idaccount, #1/21/2026#, 0D, 300D)

        Using f As New frmSavingsInterestNew
            ' The form is never shown, so its command is given the test connection directly before
            ' its private methods are called through reflection.
            CType(Field(f, "myCommand"), MySql.Data.MySqlClient.MySqlCommand).Connection = myConn
            ' 34,300 is the sum of the 31 day balances of January: 20 × 1,000 + 11 × 1,300 =
            ' 20,000 + 14,300. The average divides by the 31 days: 34,300 / 31 = 1,106.4516, shown
            ' as 1,106.45.
            Assert.Equal(34300.0, CDbl(CallPrivate(f, "GetTotalMonthlyBalance", idaccount.ToString(), idgl4.ToString(), "2026-01-31")))
            Assert.Equal(1106.45, CDbl(CallPrivate(f, "GetAverageDailyBalance", idaccount.ToString(), idgl4.ToString(), "2026-01-31")))
        End Using
        ' The other screens' average daily balances: the month, and January to March (20 days at
        ' 1,000 and 70 at 1,300).
        For Each f As Form In {New frmAdjustmentGenerator, New frmAdjustmentGeneratorHome, New frmSavingsInterest3}
            Using f
                CType(Field(f, "myCommand"), MySql.Data.MySqlClient.MySqlCommand).Connection = myConn
                ' Precision 2 compares to two decimals, so 1,106.4516 matches 1,106.45.
                Assert.Equal(1106.45, CDbl(CallPrivate(f, "GetAverageDailyBalance", idaccount.ToString(), idgl4.ToString(), "2026-01-31")), 2)
                ' January to March 2026 is 31 + 28 + 31 = 90 days: 20 × 1,000 + 70 × 1,300 =
                ' 111,000, and 111,000 / 90 = 1,233.33.
                Assert.Equal(1233.33, CDbl(CallPrivate(f, "GetAverageDailyBalance_Quarterly", idaccount.ToString(), idgl4.ToString(), "2026-01-31", "2026-03-31")), 2)
            End Using
        Next
        ' The dividend and patronage refund screens': January to March on the distribution, the month
        ' on the computations.
        Using f As New frmDividendPatRef_Distribute2
            CType(Field(f, "myCommand"), MySql.Data.MySqlClient.MySqlCommand).Connection = myConn
            ' The distribution screen offers only the quarterly average here, with the same
            ' 1,233.33 for January to March.
            Assert.Equal(1233.33, CDbl(CallPrivate(f, "GetAverageDailyBalance_Quarterly", idaccount.ToString(), idgl4.ToString(), "2026-01-31", "2026-03-31")), 2)
        End Using
        For Each f As Form In {New frmDividendComputation, New frmPatRefComputation, New frmPatRefComputationNoReference}
            Using f
                CType(Field(f, "myCommand"), MySql.Data.MySqlClient.MySqlCommand).Connection = myConn
                ' These three screens' GetAverageDailyBalance take a fifth argument, passed as 0.
                ' The expected figure is the same January average as above.
                Assert.Equal(1106.45, CDbl(CallPrivate(f, "GetAverageDailyBalance", idaccount.ToString(), idgl4.ToString(), "2026-01-31", 0)), 2)
            End Using
        Next
        ' Overdrawn from 1 January, so no day of the month counts: the average is 0, not NaN.
        Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted, closed) VALUES (@p0,@p1,@p2,1,0)", ProjectID, idgl4, idclient)
        Dim overdrawn As Object = Scalar("SELECT MAX(idaccount_register) FROM account_register")
        post(overdrawn, #12/15/2025#, 0D, 1000D)
        ' Crediting 1,000 and then debiting 1,500 on 1 January leaves −500 from the first day to
        ' the last.
        post(overdrawn, #1/1/2026#, 1500D, 0D)
        For Each f As Form In {New frmDividendComputation, New frmPatRefComputation}
            Using f
                CType(Field(f, "myCommand"), MySql.Data.MySqlClient.MySqlCommand).Connection = myConn
                Assert.Equal(0.0, CDbl(CallPrivate(f, "GetAverageDailyBalance", overdrawn.ToString(), idgl4.ToString(), "2026-01-31", 0)))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub DistributionSplitsEachMembersDividendAndRefund()
        EnsureAdmin()
        ' The member is a damayan member and the other client is not. That difference is what
        ' makes the damayan amount apply to one of them only.
        Dim member As Object = NewClient(True)
        Dim other As Object = NewClient(False)
        Dim code As String = Unique("Q")
        Dim ids As New List(Of Object)
        For Each kind As String In {"DIVIDEND", "PATRONAGE REFUND"}
            ' Each kind gets a used document number ending in D or P, with its type found by
            ' description. The dividend header comes right after, so LAST_INSERT_ID() returns that
            ' doc_num's id; this works only when both statements run on the same connection.
            Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) SELECT @p0, iddoc_type, @p1, 1 FROM doc_type WHERE description=@p2", ProjectID, code & kind.Substring(0, 1), kind)
            Exec("INSERT INTO dividend (idproject, iddoc_num, posted, cancelled) VALUES (@p0,LAST_INSERT_ID(),1,0)", ProjectID)
            ids.Add(Scalar("SELECT MAX(iddividend) FROM dividend"))
        Next
        ' The dividend run gives the member 100 and the other client 40, and the refund run gives
        ' the member 50. Both clients therefore appear in the distribution: the member with 150,
        ' the other with 40.
        Exec("INSERT INTO div_det (iddividend, idclient, dividend, patref) VALUES (@p0,@p1,100,0),(@p0,@p2,40,0),(@p3,@p1,0,50)", ids(0), member, other, ids(1))
        ' Adds an unused journal voucher number carrying the bare code, which the post at the end
        ' picks.
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) SELECT @p0, iddoc_type, @p1, 0 FROM doc_type WHERE description='JOURNAL VOUCHER'", ProjectID, code)

        ' Opens the screen through its menu item and takes it from the MDI children, so the test
        ' drives the same instance the menu creates.
        Dim main As MDIParent1 = MainWindow()
        main.DitributeDividendPatrefToolStripMenuItem.PerformClick()
        Dim f As frmDividendPatRef_Distribute2 = main.MdiChildren.OfType(Of frmDividendPatRef_Distribute2)().First()
        ' Finally closes the screen even when an assertion fails, so it is not left among the MDI
        ' children.
        Try
            ' One picker for both computations, searched for the number (the dialog watcher must see it closed before it opens again).
            For Each pick As KeyValuePair(Of String, Button) In {New KeyValuePair(Of String, Button)(code & "D", f.ButtonSelectDividend), New KeyValuePair(Of String, Button)(code & "P", f.ButtonSelectPatref)}
                ' The picker lists its numbers after a DoEvents that may run this answer first: a timer waits for the number.
                OnDialog(Of frmSelectDocumentUsed)(Sub(d)
                                                       ' Each answer polls every 100 ms instead of acting
                                                       ' at once, because the grid may still be empty when
                                                       ' the dialog first appears.
                                                       Dim t As New Timer With {.Interval = 100}
                                                       AddHandler t.Tick, Sub()
                                                                              Dim row As DataGridViewRow = d.DataGridView.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) CStr(r.Cells("doc_num1").Value) = pick.Key)
                                                                              ' While the number is not yet listed and the dialog
                                                                              ' is still open, the tick returns and waits for the
                                                                              ' next one.
                                                                              If row Is Nothing AndAlso d.Visible Then Return
                                                                              ' The timer stops once the row is found or the
                                                                              ' dialog has gone. If the dialog closed without the
                                                                              ' number, nothing is selected.
                                                                              t.Stop()
                                                                              If row Is Nothing Then Return
                                                                              d.DataGridView.CurrentCell = row.Cells("doc_num1")
                                                                              d.ButtonSelect.PerformClick()
                                                                          End Sub
                                                       t.Start()
                                                   End Sub)
                ' Clicking the screen's own select button opens the picker that the handler above
                ' answers.
                pick.Value.PerformClick()
                ' Gives the picker and its timer time to finish before the next kind's handler is
                ' registered.
                Pump(200)
            Next
            ' Sets a retention of 10 percent and a damayan amount of 20 for each damayan member.
            f.TextBoxShareRetention.Text = "10"
            f.TextBoxDamayanAmount.Text = "20"
            f.btnProcess.PerformClick()
            Dim rows As DataTable = CType(Field(f, "myData"), DataTable)
            ' Select takes a filter expression with the id quoted as text. Indexing (0) throws if
            ' the client has no row, which fails the test at this point.
            Dim m As DataRow = rows.Select("idclient='" & member.ToString() & "'")(0)
            ' 100 + 50 = 150: retention 15, damayan 20, net 115.
            Assert.Equal(150.0, CDbl(m("total_distribute")))
            Assert.Equal(15.0, CDbl(m("retention")))
            Assert.Equal(20.0, CDbl(m("damayan")))
            Assert.Equal(115.0, CDbl(m("net_amount")))
            Dim o As DataRow = rows.Select("idclient='" & other.ToString() & "'")(0)
            ' The other client gives 40 − 4 retention − 0 damayan = 36, since it is not a damayan
            ' member.
            Assert.Equal(0.0, CDbl(o("damayan")))
            Assert.Equal(36.0, CDbl(o("net_amount")))

            ' The distribution report gets the same rows.
            Dim report As New dsDistribute_Dividend2
            ' Copying the grid into the report's table yields one row per client, two here, the
            ' same rows the screen computed.
            Assert.Equal(2, CopyGridToTable(f.dgvData, report.Tables("Distribute_Dividend2")))

            ' Posted in a journal voucher (the members have no client category): 190 debited and credited.
            PickDocument(Of frmSelectDocumentUnused)(code)
            f.btnSelectDocument.PerformClick()
            f.btnPostInterest.PerformClick()
            ' Finds the tran through its document number and posted flag. Nothing means the post
            ' did not go through, and MessagesText supplies the shown messages as the reason.
            Dim idtran As Object = Scalar("SELECT t.idtran FROM tran t JOIN doc_num d ON d.iddoc_num=t.iddoc_num WHERE d.doc_num=@p0 AND t.posted=1", code)
            Assert.True(idtran IsNot Nothing, MessagesText())
            ' 190 = 150 for the member + 40 for the other client: the voucher carries the whole
            ' distributed amount on each side.
            Assert.Equal(190D, CDec(Scalar("SELECT sum(debit) FROM trandet WHERE idtran=@p0", idtran)))
            Assert.Equal(190D, CDec(Scalar("SELECT sum(credit) FROM trandet WHERE idtran=@p0", idtran)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DistributionNeedsAComputationAndAValidRetention()
        EnsureAdmin()
        Using f As New frmDividendPatRef_Distribute2
            ' Each refusal shows its message and lists nothing.
            Dim shown As Integer = Messages.Count
            ' With no computation chosen the process is refused, which adds one message.
            CallPrivate(f, "ProcessDistribution")
            Assert.Equal(shown + 1, Messages.Count)
            ' A dividend document is now set, so the next refusal comes from the retention of 150
            ' percent.
            SetField(f, "iddoc_num_dividend", "1")
            f.TextBoxShareRetention.Text = "150"
            CallPrivate(f, "ProcessDistribution")
            Assert.Equal(shown + 2, Messages.Count)
            ' Neither refused run put any rows in the data table.
            Assert.Equal(0, CType(Field(f, "myData"), DataTable).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ComputationMenuOpensEachScreenOnce()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        ' Maps each handler name to the window title it should open. Two handlers,
        ' ToolStripMenuAdjustmentGenerator_Click and DamayanDistributionToolStripMenuItem_Click,
        ' lead to the same "Adjustment Generator" title.
        Dim items As New Dictionary(Of String, String) From {
            {"SavingsInterest2ToolStripMenuItem_Click", "Savings Interest - 2"},
            {"SavingsInterest3ToolStripMenuItem_Click", "Savings Interest - 3"},
            {"PatronageRefundComputationNoReferenceToolStripMenuItem_Click", "Patronage Refund Computation-No Reference"},
            {"DistributeDividendPatref2ToolStripMenuItem_Click", "Distribute Dividend - PatRef 2"},
            {"ToolStripMenuAdjustmentGenerator_Click", "Adjustment Generator"},
            {"AdjustmentGeneratorToolStripMenuItem_Click", "Adjustment Generator 2"},
            {"DamayanDistributionToolStripMenuItem_Click", "Adjustment Generator"},
            {"AdjustmentGeneratorHomeownerToolStripMenuItem_Click", "Billing Generator - Homeowner"},
            {"SavingsInterestToolStripMenuItem_Click", "Savings Interest Computation"}}
        Try
            For Each item As KeyValuePair(Of String, String) In items
                Raise(main, item.Key)
                ' Contains passes if any child has the title, so a screen opened twice would still
                ' pass here. The count below checks that case.
                Assert.Contains(main.MdiChildren, Function(c) c.Text = item.Value)
            Next
            ' Raising the same handler again must bring back the open screen rather than add
            ' another one, so the count stays at one.
            Raise(main, "SavingsInterest2ToolStripMenuItem_Click")
            Assert.Equal(1, main.MdiChildren.Count(Function(c) c.Text = "Savings Interest - 2"))
            ' Distribute Dividend/Patref opens the one distribution screen.
            main.DitributeDividendPatrefToolStripMenuItem.PerformClick()
            ' The distribution screen is already open from the list above, so this menu item must
            ' not add a second one.
            Assert.Equal(1, main.MdiChildren.Count(Function(c) c.Text = "Distribute Dividend - PatRef 2"))
        Finally
            ' Closes every child in Finally so no screen outlives the test.
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub DamayanTakesTheAmountFromEachMembersSavings()
        EnsureAdmin()
        Dim code As String = Unique("D")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit) VALUES (@p0,@p1,@p1,0)", ProjectID, code)
        Dim idgl4 As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        ' Rich and poor are damayan members. The outsider is not, and must be left out.
        Dim rich As Object = NewClient(True), poor As Object = NewClient(True), outsider As Object = NewClient(False)
        ' The balances are rich 500, poor 50 and outsider 500, each made by one credit on 10
        ' January.
        For Each m As Object() In {New Object() {rich, 500D}, New Object() {poor, 50D}, New Object() {outsider, 500D}}
            Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted, closed) VALUES (@p0,@p1,@p2,1,0)", ProjectID, idgl4, m(0))
            Exec("INSERT INTO tran (idproject, doc_date, posted, cancelled) VALUES (@p0,'2026-01-10',1,0)", ProjectID)
            Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES ((SELECT MAX(idtran) FROM tran),@p0,@p1,0,@p2)", idgl4, m(0), m(1))
            ' The register id is the latest one, which is the register inserted at the start of
            ' this pass of the loop.
            Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES ((SELECT MAX(idtrandet) FROM trandet),(SELECT MAX(idaccount_register) FROM account_register))")
        Next

        Using f As New frmAdjustmentGenerator
            ' Reading Handle creates the form's window without showing it. The combo box bound
            ' below then has its list in place before processing.
            Dim h As IntPtr = f.Handle
            Dim gl As New DataTable
            ' A one-row table makes the gl4 created above the only savings account offered.
            gl.Columns.Add("idgl4") : gl.Columns.Add("gl4_name")
            gl.Rows.Add(idgl4.ToString(), code)
            f.cboAccountRegister.DataSource = gl
            f.cboAccountRegister.DisplayMember = "gl4_name"
            f.cboAccountRegister.ValueMember = "idgl4"
            ' Sets the month end to 31 January 2026 and asks for 100 from each member.
            f.dtMonthEndDate.Value = #1/31/2026#
            f.TextBoxAmountWithdraw.Text = "100"
            f.CheckBoxDamayanOnly.Checked = True
            f.CheckBoxTransferMinimum.Checked = True
            ' Calls ProcessDamayan by reflection instead of through a button.
            CallPrivate(f, "ProcessDamayan")
            Dim rows As DataTable = CType(Field(f, "myDataSetSavings"), DataSet).Tables(0)
            ' There are two rows because the outsider is not a damayan member.
            Assert.Equal(2, rows.Rows.Count)
            Assert.Equal(100.0, CDbl(rows.Select("idclient='" & rich.ToString() & "'")(0)("average")))
            ' Poor holds only 50, so with these settings it gives 50 rather than 100. The total is
            ' 100 + 50 = 150.00.
            Assert.Equal(50.0, CDbl(rows.Select("idclient='" & poor.ToString() & "'")(0)("average")))
            Assert.Equal("150.00", f.lblTotalAverage.Text)
        End Using
    End Sub

    ''' <summary>Damayan (or the Homeowner billing), opened from its menu item: a member with 500 in savings, 100 to give, processed and a new JV picked.</summary>
    Private Shared Function DamayanWithItsVoucher(Of T As Form)(ByVal code As String, ByVal menu As String) As T
        ' Uses the code both as the savings gl4's code and name and as the voucher number inserted
        ' below.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit) VALUES (@p0,@p1,@p1,0)", ProjectID, code)
        Dim idgl4 As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        Dim member As Object = NewClient(True)
        ' Gives the member one open savings register with a 500 credit on 10 January, the balance
        ' the 100 is taken from.
        Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted, closed) VALUES (@p0,@p1,@p2,1,0)", ProjectID, idgl4, member)
        Exec("INSERT INTO tran (idproject, doc_date, posted, cancelled) VALUES (@p0,'2026-01-10',1,0)", ProjectID)
        Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES ((SELECT MAX(idtran) FROM tran),@p0,@p1,0,500)", idgl4, member)
        Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES ((SELECT MAX(idtrandet) FROM trandet),(SELECT MAX(idaccount_register) FROM account_register))")
        ' Adds an unused journal voucher number with the same code, picked later as the starting
        ' number.
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) SELECT @p0, iddoc_type, @p1, 0 FROM doc_type WHERE description='JOURNAL VOUCHER'", ProjectID, code)

        Dim main As MDIParent1 = MainWindow()
        ' Raise calls the named handler on the main window, so the screen is created the way its
        ' menu item creates it.
        Raise(main, menu)
        Dim f As T = main.MdiChildren.OfType(Of T)().First()
        Try
            ' Controls are reached by name because T is only known to be a Form. Both the savings
            ' and the expense combo get the same gl4.
            CType(Field(f, "cboAccountRegister"), ComboBox).SelectedValue = idgl4
            CType(Field(f, "cboInterestExpense"), ComboBox).SelectedValue = idgl4
            CType(Field(f, "dtMonthEndDate"), DateTimePicker).Value = #1/31/2026#
            CType(Field(f, "TextBoxAmountWithdraw"), TextBox).Text = "100"
            CType(Field(f, "CheckBoxDamayanOnly"), CheckBox).Checked = True
            CType(Field(f, "btnProcess"), Button).PerformClick()
            ' Registers the starting-number picker's answer before btnSelectDocument opens it.
            PickDocument(Of frmSelectStartingNumber)(code)
            CType(Field(f, "btnSelectDocument"), Button).PerformClick()
        Catch
            f.Close()
            Throw
        End Try
        Return f
    End Function

    ''' <summary>Damayan: pressing Post again after a post writes no second set of lines.</summary>
    <Fact>
    Public Sub DamayanPostsTheVoucherOnce()
        EnsureAdmin()
        Dim code As String = Unique("DP")
        ' Returns the screen processed, with its voucher already selected, ready for Post.
        Dim f As frmAdjustmentGenerator = DamayanWithItsVoucher(Of frmAdjustmentGenerator)(code, "ToolStripMenuAdjustmentGenerator_Click")
        Try
            f.btnPostInterest.PerformClick()
            ' The second Post click must not add lines, which the line count below checks.
            f.btnPostInterest.PerformClick()
            Dim idtran As Object = Scalar("SELECT t.idtran FROM tran t JOIN doc_num d ON d.iddoc_num=t.iddoc_num WHERE d.doc_num=@p0 AND t.posted=1", code)
            Assert.True(idtran IsNot Nothing, MessagesText())
            ' One debit for the member and one balancing credit.
            Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM trandet WHERE idtran=@p0", idtran)))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>Damayan and the Homeowner billing: a post that fails part way (the voucher already has an explanation) leaves the voucher without lines.</summary>
    <Fact>
    Public Sub DamayanPostThatFailsLeavesTheVoucherWithoutLines()
        EnsureAdmin()
        ' Both screens are built before the loop starts. Each one is still closed in its own
        ' Finally.
        For Each f As Form In {DamayanWithItsVoucher(Of frmAdjustmentGenerator)(Unique("DF"), "ToolStripMenuAdjustmentGenerator_Click"),
                               DamayanWithItsVoucher(Of frmAdjustmentGeneratorHome)(Unique("DH"), "AdjustmentGeneratorHomeownerToolStripMenuItem_Click")}
            Try
                ' Writes an explanation for the voucher's tran before posting, so the post runs
                ' into it part way through. The field id holds that tran id once the document is
                ' selected.
                Exec("INSERT INTO explanation (idtran, explanation) VALUES (@p0,'TYPED')", Field(f, "id"))
                CType(Field(f, "btnPostInterest"), Button).PerformClick()
                ' Zero lines means the lines written before the failure are gone as well. The
                ' message starts with f.Text to name the screen that failed.
                Assert.True(0L = CLng(Scalar("SELECT COUNT(*) FROM trandet WHERE idtran=@p0", Field(f, "id"))), f.Text & ": " & MessagesText())
            Finally
                f.Close()
            End Try
        Next
    End Sub

    <Fact>
    Public Sub AdjustmentGenerator2MovesTheAmountOfEachDamayanMemberButTheRecipient()
        EnsureAdmin()
        Dim code As String = Unique("E")
        ' Creates two gl4 accounts, the "from" account ending in F and the "to" account ending in
        ' T.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit) VALUES (@p0,@p1,@p1,0),(@p0,@p2,@p2,0)", ProjectID, code & "F", code & "T")
        Dim from_gl As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code & "F")
        Dim to_gl As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code & "T")
        ' Each has 250 in the "from" account and an account in the "to" account.
        Dim member As Object = NewClient(True), recipient As Object = NewClient(True), outsider As Object = NewClient(False)
        Dim accounts As New Dictionary(Of Object, Object())
        For Each m As Object In {member, recipient, outsider}
            ' One statement inserts both registers. The "from" register is taken as MAX − 1, which
            ' relies on the two rows getting consecutive ids in insert order.
            Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted, closed) VALUES (@p0,@p1,@p2,1,0),(@p0,@p3,@p2,1,0)", ProjectID, from_gl, m, to_gl)
            accounts(m) = {Scalar("SELECT MAX(idaccount_register) - 1 FROM account_register"), Scalar("SELECT MAX(idaccount_register) FROM account_register")}
            Exec("INSERT INTO tran (idproject, doc_date, posted, cancelled) VALUES (@p0,'2026-01-10',1,0)", ProjectID)
            ' Credits 250 to the "from" register only. The "to" register gets no postings.
            Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES ((SELECT MAX(idtran) FROM tran),@p0,@p1,0,250)", from_gl, m)
            Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES ((SELECT MAX(idtrandet) FROM trandet),@p0)", accounts(m)(0))
        Next
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) SELECT @p0, iddoc_type, @p1, 0 FROM doc_type WHERE description='JOURNAL VOUCHER'", ProjectID, code)

        Dim main As MDIParent1 = MainWindow()
        Raise(main, "AdjustmentGeneratorToolStripMenuItem_Click")
        Dim f As frmAdjustmentGenerator2 = main.MdiChildren.OfType(Of frmAdjustmentGenerator2)().First()
        Try
            f.cboAccountRegister.SelectedValue = from_gl
            f.cboInterestExpense.SelectedValue = to_gl
            f.dtMonthEndDate.Value = #1/31/2026#
            f.TextBoxAmountWithdraw.Text = "100"
            f.CheckBoxDamayanOnly.Checked = True
            ' Answers the client picker with the recipient's account name when
            ' ButtonRecipientMember opens it.
            AnswerPicker(Of frmSelectClient)(CStr(Scalar("SELECT account_name FROM client WHERE idclient=@p0", recipient)))
            f.ButtonRecipientMember.PerformClick()
            f.btnProcess.PerformClick()
            ' Only the damayan member who is not the recipient gives, and only the 100.
            Dim rows As DataTable = CType(Field(f, "myDataSetSavings"), DataSet).Tables(0)
            ' Compares as "id:average" text, so the single entry must print its average as 100.
            ' The recipient and the outsider must both be absent.
            Assert.Equal({member & ":100"}, rows.Rows.Cast(Of DataRow)().Select(Function(r) r("idclient") & ":" & r("average")).ToArray())
            PickDocument(Of frmSelectStartingNumber)(code)
            f.btnSelectDocument.PerformClick()
            f.btnPostInterest.PerformClick()
            Dim idtran As Object = Scalar("SELECT t.idtran FROM tran t JOIN doc_num d ON d.iddoc_num=t.iddoc_num WHERE d.doc_num=@p0 AND t.posted=1", code)
            Assert.True(idtran IsNot Nothing, MessagesText())
            ' 100 out of the member's "from" account into the member's "to" account.
            Assert.Equal(100D, CDec(Scalar("SELECT td.debit FROM trandet td JOIN trandet_account ta ON ta.idtrandet=td.idtrandet WHERE td.idtran=@p0 AND ta.idaccount_register=@p1", idtran, accounts(member)(0))))
            Assert.Equal(100D, CDec(Scalar("SELECT td.credit FROM trandet td JOIN trandet_account ta ON ta.idtrandet=td.idtrandet WHERE td.idtran=@p0 AND ta.idaccount_register=@p1", idtran, accounts(member)(1))))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adjustment Generator 2: the "from" and "to" accounts chosen, closed and opened again from
    ''' the menu, are shown again and kept.
    ''' </summary>
    <Fact>
    Public Sub AdjustmentGenerator2ShowsAndKeepsTheChosenAccounts()
        Dim main As MDIParent1 = MainWindow()
        ' Adds a fresh gl4 so there is an account to choose.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name) VALUES (@p0,@p1,@p1)", ProjectID, Unique("AF"))
        Dim shown As String() = PickedAndShownAgain(main, "AdjustmentGeneratorToolStripMenuItem", "cboAccountRegister", "cboInterestExpense")
        ' Both values from PickedAndShownAgain must agree with each other. They must also match
        ' the menu item name followed by the values stored under excess_amount_from and
        ' excess_amount_to.
        Assert.Equal(shown(0), shown(1))
        Assert.Equal(shown(0), "AdjustmentGeneratorToolStripMenuItem: " & GetVariableValues("excess_amount_from") & "," & GetVariableValues("excess_amount_to"))
    End Sub

    ''' <summary>Adjustment Generator 2: pasted text that is no number keeps the focus in the rate box.</summary>
    <Fact>
    Public Sub AdjustmentGenerator2KeepsTheFocusOnARateThatIsNoNumber()
        Dim main As MDIParent1 = MainWindow()
        Raise(main, "AdjustmentGeneratorToolStripMenuItem_Click")
        Dim f As frmAdjustmentGenerator2 = main.MdiChildren.OfType(Of frmAdjustmentGenerator2)().First()
        Try
            f.txtInterestPerAnnum.Text = "abc"
            Dim e As New System.ComponentModel.CancelEventArgs
            ' Raise passes e to the Validating handler. A Cancel of true is what keeps the focus
            ' in the rate box.
            Raise(f, "txtInterestPerAnnum_Validating", e)
            Assert.True(e.Cancel)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SavingsInterestGivesEachAccountItsMonthsInterest()
        EnsureAdmin()
        Dim idclient As Object = NewClient(False)
        Dim code As String = Unique("I")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit) VALUES (@p0,@p1,@p1,0)", ProjectID, code)
        Dim idgl4 As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted, closed) VALUES (@p0,@p1,@p2,1,0)", ProjectID, idgl4, idclient)
        Dim idaccount As Object = Scalar("SELECT MAX(idaccount_register) FROM account_register")
        Exec("INSERT INTO tran (idproject, doc_date, posted, cancelled) VALUES (@p0,'2025-12-15',1,0)", ProjectID)
        Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES ((SELECT MAX(idtran) FROM tran),@p0,@p1,0,12000)", idgl4, idclient)
        Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES ((SELECT MAX(idtrandet) FROM trandet),@p0)", idaccount)

        Using f As New frmSavingsInterestNew
            ' Reading Handle creates the window without showing it, so the bound combo boxes below
            ' can resolve their values.
            Dim h As IntPtr = f.Handle
            CType(Field(f, "myCommand"), MySql.Data.MySqlClient.MySqlCommand).Connection = myConn
            ' All three combo boxes get the same one-gl4 list. Savings, register and expense all
            ' point at the one account.
            For Each box As ComboBox In {f.ComboBoxSavingsDeposit, f.cboAccountRegister, f.cboInterestExpense}
                Dim gl As New DataTable
                gl.Columns.Add("idgl4") : gl.Columns.Add("gl4_name")
                gl.Rows.Add(idgl4.ToString(), code)
                box.DataSource = gl
                box.DisplayMember = "gl4_name"
                box.ValueMember = "idgl4"
            Next
            f.RadioButtonMonthly.Checked = True
            ' A date of 15 January selects the month of January for the computation.
            f.dtMonthEndDate.Value = #1/15/2026#
            f.txtInterestPerAnnum.Text = "12"
            f.txtMinimumBalanceToCompute.Text = "100"
            f.chkComputeDormant.Checked = True
            ' Runs ProcessInterest by reflection on the form that is never shown, instead of
            ' through btnProcess.
            CallPrivate(f, "ProcessInterest")
            Dim rows As DataTable = CType(Field(f, "myDataSetSavings"), DataSet).Tables(0)
            Dim r As DataRow = rows.Select("idaccount_register='" & idaccount.ToString() & "'")(0)
            ' 12,000 all month at 12% a year: 1% for the month.
            Assert.Equal(12000.0, CDbl(r("average")))
            ' The balance is 12,000 on every day, so the average and the lowest balance agree and
            ' both interests are 12,000 × 12% / 12 = 120.
            Assert.Equal(120.0, CDbl(r("interest_avg")))
            Assert.Equal(120.0, CDbl(r("interest_lowest")))
        End Using
    End Sub

    ''' <summary>
    ''' Binds each box to its own new one-row table of the given gl4 id and name, so selecting by
    ''' idgl4 works and that account is the only choice. Separate tables keep the boxes from sharing
    ''' one binding position.
    ''' </summary>
    Private Shared Sub ShowAccounts(ByVal idgl4 As Object, ByVal code As String, ByVal ParamArray boxes() As ComboBox)
        For Each box As ComboBox In boxes
            Dim gl As New DataTable
            gl.Columns.Add("idgl4") : gl.Columns.Add("gl4_name")
            gl.Rows.Add(idgl4.ToString(), code)
            box.DataSource = gl
            box.DisplayMember = "gl4_name"
            box.ValueMember = "idgl4"
        Next
    End Sub

    ''' <summary>Processes a computation screen: January 2026, monthly, average daily balance, 12% a year, minimum 100, dormant accounts too.</summary>
    Private Shared Sub ProcessMonthAt12(ByVal f As Form)
        CType(Field(f, "RadioButtonMonthly"), RadioButton).Checked = True
        CType(Field(f, "rbAverageDailyBalance"), RadioButton).Checked = True
        ' A date of 15 January selects January, as the 1,106.45 January average in
        ' SavingsInterestCountsEveryPostingOfADay shows.
        CType(Field(f, "dtMonthEndDate"), DateTimePicker).Value = #1/15/2026#
        CType(Field(f, "txtInterestPerAnnum"), TextBox).Text = "12"
        CType(Field(f, "txtMinimumBalanceToCompute"), TextBox).Text = "100"
        CType(Field(f, "chkComputeDormant"), CheckBox).Checked = True
        ' Clicking btnProcess runs the screen's own handler, so any checks that handler makes
        ' apply here.
        CType(Field(f, "btnProcess"), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub SavingsInterest3PostsEachInterestAgainstTheExpense()
        EnsureAdmin()
        Dim idclient As Object = NewClient(False)
        Dim code As String = Unique("T")
        ' The savings gl4 gets subsidiary=1 and account=1 and the expense gl4 gets debit=1. These
        ' flags let the screen's lists include them and let SelectedValue find them.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary, account) VALUES (@p0,@p1,@p1,0,1,1),(@p0,@p2,@p2,1,0,0)", ProjectID, code, code & "X")
        Dim idgl4 As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        Dim idexp As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code & "X")
        Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted, closed) VALUES (@p0,@p1,@p2,1,0)", ProjectID, idgl4, idclient)
        Dim idaccount As Object = Scalar("SELECT MAX(idaccount_register) FROM account_register")
        Exec("INSERT INTO tran (idproject, doc_date, posted, cancelled) VALUES (@p0,'2025-12-15',1,0)", ProjectID)
        Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES ((SELECT MAX(idtran) FROM tran),@p0,@p1,0,6000)", idgl4, idclient)
        Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES ((SELECT MAX(idtrandet) FROM trandet),@p0)", idaccount)
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) SELECT @p0, iddoc_type, @p1, 0 FROM doc_type WHERE description='JOURNAL VOUCHER'", ProjectID, code)

        Dim main As MDIParent1 = MainWindow()
        Raise(main, "SavingsInterest3ToolStripMenuItem_Click")
        Dim f As frmSavingsInterest3 = main.MdiChildren.OfType(Of frmSavingsInterest3)().First()
        Try
            ' The screen's Load lists the accounts to choose from.
            f.ComboBoxSavingsDeposit.SelectedValue = idgl4
            f.cboAccountRegister.SelectedValue = idgl4
            f.cboInterestExpense.SelectedValue = idexp
            ProcessMonthAt12(f)
            ' 6,000 all month at 12% a year: 60.00 for the month, posted in a journal voucher.
            PickDocument(Of frmSelectDocumentUnused2)(Nothing)
            Raise(f, "btnSelectDocument_Click")
            Dim idtran As String = CStr(Field(f, "id"))
            ' An empty id means no voucher was opened, and the shown messages become the reason
            ' for the failure.
            Assert.True(idtran <> "", MessagesText())
            Raise(f, "btnPostInterest_Click")
            ' 6,000 × 12% / 12 = 60, credited on the client's line.
            Assert.Equal(60D, CDec(Scalar("SELECT credit FROM trandet WHERE idtran=@p0 AND idclient=@p1", idtran, idclient)))
            ' The expense debit equals the sum of all credits, so the voucher balances.
            Assert.Equal(CDec(Scalar("SELECT sum(credit) FROM trandet WHERE idtran=@p0", idtran)), CDec(Scalar("SELECT debit FROM trandet WHERE idtran=@p0 AND idgl4=@p1", idtran, idexp)))
            Assert.True(CBool(Scalar("SELECT posted FROM tran WHERE idtran=@p0", idtran)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SavingsInterestTransferCreditsEachMembersAccountInTheCreditAccount()
        EnsureAdmin()
        Dim code As String = Unique("R")
        ' Creates three gl4 accounts: savings R, share S and expense X, with only X at debit=1.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit) VALUES (@p0,@p1,@p1,0),(@p0,@p2,@p2,0),(@p0,@p3,@p3,1)", ProjectID, code, code & "S", code & "X")
        Dim idgl4 As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        Dim idshare As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code & "S")
        Dim idexp As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code & "X")
        ' Both clients get 6,000 in savings below, and only the member also gets a share register.
        Dim member As Object = NewClient(False), noshare As Object = NewClient(False)
        For Each m As Object In {member, noshare}
            Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted, closed) VALUES (@p0,@p1,@p2,1,0)", ProjectID, idgl4, m)
            Exec("INSERT INTO tran (idproject, doc_date, posted, cancelled) VALUES (@p0,'2025-12-15',1,0)", ProjectID)
            Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES ((SELECT MAX(idtran) FROM tran),@p0,@p1,0,6000)", idgl4, m)
            Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES ((SELECT MAX(idtrandet) FROM trandet),(SELECT MAX(idaccount_register) FROM account_register))")
        Next
        Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted, closed) VALUES (@p0,@p1,@p2,1,0)", ProjectID, idshare, member)
        Dim shareaccount As Object = Scalar("SELECT MAX(idaccount_register) FROM account_register")
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) SELECT @p0, iddoc_type, @p1, 0 FROM doc_type WHERE description='JOURNAL VOUCHER'", ProjectID, code)

        Dim main As MDIParent1 = MainWindow()
        main.SavingsInterestTransferToolStripMenuItem.PerformClick()
        Dim f As frmSavingsInterestTransfer = main.MdiChildren.OfType(Of frmSavingsInterestTransfer)().First()
        Try
            ' Each combo box gets its own single account: savings, then share as the credited
            ' register, then expense.
            ShowAccounts(idgl4, code, f.ComboBoxSavingsDeposit)
            ShowAccounts(idshare, code & "S", f.cboAccountRegister)
            ShowAccounts(idexp, code & "X", f.cboInterestExpense)
            ProcessMonthAt12(f)
            ' 6,000 all month at 12% a year: 60.00, only for the member with an account to take it.
            Assert.Equal("60.00", f.lblTotalInterestAverage.Text)
            PickDocument(Of frmSelectDocumentUnused2)(code)
            f.btnSelectDocument.PerformClick()
            f.btnPostInterest.PerformClick()
            Dim idtran As Object = Scalar("SELECT t.idtran FROM tran t JOIN doc_num d ON d.iddoc_num=t.iddoc_num WHERE d.doc_num=@p0 AND t.posted=1", code)
            Assert.True(idtran IsNot Nothing, MessagesText())
            ' The 60 credit on the share gl4 must be linked to the member's share register.
            Assert.Equal(shareaccount.ToString(), Scalar("SELECT ta.idaccount_register FROM trandet td JOIN trandet_account ta ON ta.idtrandet=td.idtrandet WHERE td.idtran=@p0 AND td.idgl4=@p1 AND td.credit=60", idtran, idshare).ToString())
            ' The client without a share register has no line in the voucher at all.
            Assert.Equal(0L, CLng(Scalar("SELECT count(*) FROM trandet WHERE idtran=@p0 AND idclient=@p1", idtran, noshare)))
            Assert.Equal(60D, CDec(Scalar("SELECT debit FROM trandet WHERE idtran=@p0 AND idgl4=@p1", idtran, idexp)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DividendReportGetsEachMembersDividend()
        EnsureAdmin()
        Dim a As Object = NewClient(False), b As Object = NewClient(False)
        Dim doc As String = Unique("V")
        ' Adds a used DIVIDEND document number with a dividend header that is not posted.
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) SELECT @p0, iddoc_type, @p1, 1 FROM doc_type WHERE description='DIVIDEND'", ProjectID, doc)
        Dim iddoc As Object = Scalar("SELECT iddoc_num FROM doc_num WHERE doc_num=@p0", doc)
        Exec("INSERT INTO dividend (idproject, iddoc_num, posted, cancelled) VALUES (@p0,@p1,0,0)", ProjectID, iddoc)
        Dim id As Object = Scalar("SELECT MAX(iddividend) FROM dividend")
        ' Gives client a an average of 1,000 and a dividend of 50, and client b an average of
        ' 2,000 and a dividend of 100.
        Exec("INSERT INTO div_det (iddividend, idclient, average, dividend, patref) VALUES (@p0,@p1,1000,50,0),(@p0,@p2,2000,100,0)", id, a, b)

        Dim main As MDIParent1 = MainWindow()
        Raise(main, "DividendComputationToolStripMenuItem_Click")
        Dim f As frmDividendComputation = main.MdiChildren.OfType(Of frmDividendComputation)().First()
        Try
            ' Sets iddoc_num directly, and RefreshData then loads the saved details without
            ' running a computation.
            SetField(f, "iddoc_num", CInt(iddoc))
            CallPrivate(f, "RefreshData")
            f.btnPrint.PerformClick()
            ' DoEvents lets the report window open before it is looked up among the children.
            Application.DoEvents()
            Dim r As frmReportDividend = main.MdiChildren.OfType(Of frmReportDividend)().First()
            Dim rows As DataTable = r.Data.Tables("Dividend")
            Assert.Equal(2, rows.Rows.Count)
            ' The report holds 50 + 100 = 150 in dividends across two rows.
            Assert.Equal(150D, CDec(rows.Compute("sum(dividend)", "")))
            r.Close()
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PatronageRefundNoReferenceSharesTheIncomeByInterestPaid()
        EnsureAdmin()
        Dim a As Object = NewClient(False), b As Object = NewClient(False)
        Dim code As String = Unique("P")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit) VALUES (@p0,@p1,@p1,0)", ProjectID, code)
        Dim idint As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        ' The "L" gl4 has interest and interest_dim set to the income gl4, so credits on that
        ' income gl4 count as interest paid.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary, interest, interest_dim) VALUES (@p0,@p1,@p1,1,1,@p2,@p2)", ProjectID, code & "L", idint)
        ' Interest paid in March 2024: a 200, b 100.
        Exec("INSERT INTO tran (idproject, doc_date, posted, cancelled) VALUES (@p0,'2024-03-10',1,0)", ProjectID)
        Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES ((SELECT MAX(idtran) FROM tran),@p0,@p1,0,200),((SELECT MAX(idtran) FROM tran),@p0,@p2,0,100)", idint, a, b)
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) SELECT @p0, iddoc_type, @p1, 0 FROM doc_type WHERE description='PATRONAGE REFUND'", ProjectID, code)

        Dim main As MDIParent1 = MainWindow()
        Raise(main, "PatronageRefundComputationNoReferenceToolStripMenuItem_Click")
        Dim f As frmPatRefComputationNoReference = main.MdiChildren.OfType(Of frmPatRefComputationNoReference)().First()
        Try
            ' 1 March 2024 with one month covers March, when the interest was paid.
            f.dtMonthEndDate.Value = #3/1/2024#
            f.NumericUpDownNumberMonths.Value = 1
            PickDocument(Of frmSelectDocumentUnused)(code)
            Raise(f, "btnSelectDocument_Click")
            f.TextBoxAllocatedIncome.Text = "300"
            Raise(f, "btnProcess_Click")
            Dim rows As DataTable = CType(Field(f, "myDataSetDividend"), DataSet).Tables(0)
            Dim ra As DataRow = rows.Select("idclient='" & a.ToString() & "'")(0)
            Dim rb As DataRow = rows.Select("idclient='" & b.ToString() & "'")(0)
            ' Client a's average is the interest it paid, 200.
            Assert.Equal(200.0, CDbl(ra("average")))
            ' The income is shared by interest paid: a gets twice b's refund.
            Assert.True(CDbl(rb("patref")) > 0, MessagesText())
            ' A 2:1 split of the income gives a twice b's refund. The tolerance of 0.011 allows
            ' about a cent of rounding.
            Assert.InRange(CDbl(ra("patref")) - 2 * CDbl(rb("patref")), -0.011, 0.011)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SavingsInterestDocumentPickerListsOnlyTheSearchedNumber()
        EnsureAdmin()
        Dim code As String = Unique("Q")
        ' An unused voucher number before the one searched for.
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) SELECT @p0, iddoc_type, @p1, 0 FROM doc_type WHERE description='JOURNAL VOUCHER'", ProjectID, code & "A")
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) SELECT @p0, iddoc_type, @p1, 0 FROM doc_type WHERE description='JOURNAL VOUCHER'", ProjectID, code & "B")
        Dim main As MDIParent1 = MainWindow()
        Raise(main, "SavingsInterest3ToolStripMenuItem_Click")
        Dim f As frmSavingsInterest3 = main.MdiChildren.OfType(Of frmSavingsInterest3)().First()
        Try
            ' The user types the number into the picker's search box and takes the first line.
            AnswerPicker(Of frmSelectDocumentUnused2)(code & "B")
            Raise(f, "btnSelectDocument_Click")
            ' The label shows the searched B, not A, which would come first in the list.
            Assert.Equal(code & "B", CType(Field(f, "lblDocNumber"), Label).Text)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SavingsInterestCountsEveryPostingOfADay()
        EnsureAdmin()
        Dim idclient As Object = NewClient(False)
        Dim code As String = Unique("D")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit) VALUES (@p0,@p1,@p1,0)", ProjectID, code)
        Dim idgl4 As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted, closed) VALUES (@p0,@p1,@p2,1,0)", ProjectID, idgl4, idclient)
        Dim idaccount As Object = Scalar("SELECT MAX(idaccount_register) FROM account_register")
        ' 1,000 before January, then 100 and 200 on 21 January: 20 days at 1,000 and 11 at 1,300.
        For Each line As Object() In {New Object() {#12/15/2025#, 1000D}, New Object() {#1/21/2026#, 100D}, New Object() {#1/21/2026#, 200D}}
            ' Each line is its own tran, so two trans fall on 21 January.
            Exec("INSERT INTO tran (idproject, doc_date, posted, cancelled) VALUES (@p0,@p1,1,0)", ProjectID, line(0))
            Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES ((SELECT MAX(idtran) FROM tran),@p0,@p1,0,@p2)", idgl4, idclient, line(1))
            Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES ((SELECT MAX(idtrandet) FROM trandet),@p0)", idaccount)
        Next

        Dim main As MDIParent1 = MainWindow()
        ' Savings Interest, Savings Interest - 2 and Savings Interest - 3.
        For Each screen As KeyValuePair(Of String, Type) In {New KeyValuePair(Of String, Type)("SavingsInterestToolStripMenuItem_Click", GetType(frmSavingsInterestNew)),
                                                             New KeyValuePair(Of String, Type)("SavingsInterest2ToolStripMenuItem_Click", GetType(frmSavingsInterest)),
                                                             New KeyValuePair(Of String, Type)("SavingsInterest3ToolStripMenuItem_Click", GetType(frmSavingsInterest3))}
            Raise(main, screen.Key)
            ' The screen is found by exact type, since its title is not checked here.
            Dim f As Form = main.MdiChildren.First(Function(c) c.GetType() Is screen.Value)
            Try
                ' All three combo boxes of the screen get the same one-gl4 list.
                ShowAccounts(idgl4, code, CType(Field(f, "ComboBoxSavingsDeposit"), ComboBox), CType(Field(f, "cboAccountRegister"), ComboBox), CType(Field(f, "cboInterestExpense"), ComboBox))
                ProcessMonthAt12(f)
                Dim r As DataRow = CType(Field(f, "myDataSetSavings"), DataSet).Tables(0).Select("idaccount_register='" & idaccount.ToString() & "'")(0)
                ' If only the 100 posting on 21 January counted, the average would be (20 × 1,000
                ' + 11 × 1,100) / 31 = 1,035.48.
                Assert.Equal(1106.45, CDbl(r("average")))
            Finally
                f.Close()
            End Try
        Next
    End Sub

    <Fact>
    Public Sub PatronageRefundLeavesOutAClosedMember()
        EnsureAdmin()
        Dim member As Object = NewClient(False)
        ' Closes the client before any figures are written, so it is closed for the whole run.
        Exec("UPDATE client SET closed=1 WHERE idclient=@p0", member)
        Dim code As String = Unique("X")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit) VALUES (@p0,@p1,@p1,0)", ProjectID, code)
        Dim idint As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary, interest, interest_dim) VALUES (@p0,@p1,@p1,1,1,@p2,@p2)", ProjectID, code & "L", idint)
        ' Gives the client a posted, released loan of the "L" type, whose interest account is the
        ' income gl4.
        Exec("INSERT INTO loan (idproject, idclient, idgl4, posted, released, closed) VALUES (@p0,@p1,(SELECT idgl4 FROM gl4 WHERE gl4_code=@p2),1,1,0)", ProjectID, member, code & "L")
        ' Interest paid in June 2019 by a closed member only.
        Exec("INSERT INTO tran (idproject, doc_date, posted, cancelled) VALUES (@p0,'2019-06-10',1,0)", ProjectID)
        Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES ((SELECT MAX(idtran) FROM tran),@p0,@p1,0,150)", idint, member)
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) SELECT @p0, iddoc_type, @p1, 0 FROM doc_type WHERE description='PATRONAGE REFUND'", ProjectID, code & "A")
        ' Two numbers, A and B, so each of the two screens below picks its own.
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) SELECT @p0, iddoc_type, @p1, 0 FROM doc_type WHERE description='PATRONAGE REFUND'", ProjectID, code & "B")

        Dim main As MDIParent1 = MainWindow()
        ' Patronage Refund Computation, and its No Reference screen.
        For Each screen As KeyValuePair(Of String, Type) In {New KeyValuePair(Of String, Type)("PatronageRefundComputationToolStripMenuItem_Click", GetType(frmPatRefComputation)),
                                                             New KeyValuePair(Of String, Type)("PatronageRefundComputationNoReferenceToolStripMenuItem_Click", GetType(frmPatRefComputationNoReference))}
            Raise(main, screen.Key)
            Dim f As Form = main.MdiChildren.First(Function(c) c.GetType() Is screen.Value)
            Try
                CType(Field(f, "dtMonthEndDate"), DateTimePicker).Value = #6/1/2019#
                CType(Field(f, "NumericUpDownNumberMonths"), NumericUpDown).Value = 1
                ' Excluding closed members is switched on for both screens.
                CType(Field(f, "CheckBoxExcludeclosed"), CheckBox).Checked = True
                ' The Computation screen takes number A and the No Reference screen takes number
                ' B.
                PickDocument(Of frmSelectDocumentUnused)(code & If(screen.Value Is GetType(frmPatRefComputation), "A", "B"))
                Raise(f, "btnSelectDocument_Click")
                CType(Field(f, "TextBoxAllocatedIncome"), TextBox).Text = "300"
                Raise(f, "btnProcess_Click")
                ' The closed member is listed, excluded, with no average and no refund; the totals count
                ' the closed members (those of earlier runs too: all of that month's are closed).
                Dim rows As DataTable = CType(Field(f, "myDataSetDividend"), DataSet).Tables(0)
                Dim r As DataRow = rows.Select("idclient='" & member.ToString() & "'")(0)
                Assert.True(CBool(r("excluded")))
                Assert.Equal(0.0, CDbl(r("average")))
                Assert.Equal(0.0, CDbl(r("patref")))
                ' Compares the row count as text with the closed-items box, since every row listed
                ' for June 2019 is a closed member.
                Assert.True(CStr(rows.Rows.Count) = CType(Field(f, "TextBoxClosedItems"), TextBox).Text, MessagesText())
            Finally
                f.Close()
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Processes with an allocated income of 300, then again with a blank one, which fails: the
    ''' details saved by the first run stay.
    ''' </summary>
    Private Shared Sub FailedRunKeepsTheSavedDetails(ByVal f As Form)
        Dim income As TextBox = CType(Field(f, "TextBoxAllocatedIncome"), TextBox)
        income.Text = "300"
        Raise(f, "btnProcess_Click")
        ' Takes the iddividend of the run from the first row of myDataSetTran.
        Dim iddividend As Object = CType(Field(f, "myDataSetTran"), DataSet).Tables(0).Rows(0)("iddividend")
        ' The first run with an income of 300 must have saved at least one detail.
        Dim saved As Long = CLng(Scalar("SELECT COUNT(*) FROM div_det WHERE iddividend=@p0", iddividend))
        Assert.True(saved > 0, MessagesText())
        income.Text = ""
        Raise(f, "btnProcess_Click")
        ' A blank allocated income fails validation and keeps the screen from closing.
        income.Text = "300"
        ' After the failed run the count is unchanged, so none of the saved details were removed.
        Assert.Equal(saved, CLng(Scalar("SELECT COUNT(*) FROM div_det WHERE iddividend=@p0", iddividend)))
    End Sub

    <Fact>
    Public Sub PatronageRefundRunThatFailsKeepsTheSavedRefunds()
        EnsureAdmin()
        Dim member As Object = NewClient(False)
        Dim code As String = Unique("K")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit) VALUES (@p0,@p1,@p1,0)", ProjectID, code)
        Dim idint As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary, interest, interest_dim) VALUES (@p0,@p1,@p1,1,1,@p2,@p2)", ProjectID, code & "L", idint)
        ' Gives the member a posted, released loan of the "L" type for the June 2018 interest.
        Exec("INSERT INTO loan (idproject, idclient, idgl4, posted, released, closed) VALUES (@p0,@p1,(SELECT idgl4 FROM gl4 WHERE gl4_code=@p2),1,1,0)", ProjectID, member, code & "L")
        Exec("INSERT INTO tran (idproject, doc_date, posted, cancelled) VALUES (@p0,'2018-06-10',1,0)", ProjectID)
        Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES ((SELECT MAX(idtran) FROM tran),@p0,@p1,0,150)", idint, member)
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) SELECT @p0, iddoc_type, @p1, 0 FROM doc_type WHERE description='PATRONAGE REFUND'", ProjectID, code)

        Dim main As MDIParent1 = MainWindow()
        Raise(main, "PatronageRefundComputationToolStripMenuItem_Click")
        Dim f As frmPatRefComputation = main.MdiChildren.OfType(Of frmPatRefComputation)().First()
        Try
            f.dtMonthEndDate.Value = #6/1/2018#
            f.NumericUpDownNumberMonths.Value = 1
            PickDocument(Of frmSelectDocumentUnused)(code)
            Raise(f, "btnSelectDocument_Click")
            ' Runs the shared check that a failed rerun leaves the saved refunds in place.
            FailedRunKeepsTheSavedDetails(f)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DividendRunThatFailsKeepsTheSavedDividends()
        EnsureAdmin()
        Dim member As Object = NewClient(False)
        Dim code As String = Unique("W")
        ' The savings gl4 gets subsidiary=1 and account=1, the same flags as the savings account
        ' the savings interest screens list.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary, account) VALUES (@p0,@p1,@p1,0,1,1)", ProjectID, code)
        Dim idgl4 As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted, closed) VALUES (@p0,@p1,@p2,1,0)", ProjectID, idgl4, member)
        Dim idaccount As Object = Scalar("SELECT MAX(idaccount_register) FROM account_register")
        Exec("INSERT INTO tran (idproject, doc_date, posted, cancelled) VALUES (@p0,'2018-06-10',1,0)", ProjectID)
        ' Credits 1,000 in June 2018 to the member's register, the balance the dividend is figured
        ' on.
        Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES ((SELECT MAX(idtran) FROM tran),@p0,@p1,0,1000)", idgl4, member)
        Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES ((SELECT MAX(idtrandet) FROM trandet),@p0)", idaccount)
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) SELECT @p0, iddoc_type, @p1, 0 FROM doc_type WHERE description='DIVIDEND'", ProjectID, code)

        Dim main As MDIParent1 = MainWindow()
        Raise(main, "DividendComputationToolStripMenuItem_Click")
        Dim f As frmDividendComputation = main.MdiChildren.OfType(Of frmDividendComputation)().First()
        Try
            f.dtMonthEndDate.Value = #6/1/2018#
            f.NumericUpDownNumberMonths.Value = 1
            PickDocument(Of frmSelectDocumentUnused)(code)
            Raise(f, "btnSelectDocument_Click")
            ' The savings account is chosen after the document, just before the two runs.
            f.cboAccountRegister.SelectedValue = idgl4
            FailedRunKeepsTheSavedDetails(f)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PatronageRefundNoReferenceRunThatFailsKeepsTheSavedRefunds()
        EnsureAdmin()
        Dim member As Object = NewClient(False)
        Dim code As String = Unique("N")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit) VALUES (@p0,@p1,@p1,0)", ProjectID, code)
        Dim idint As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary, interest, interest_dim) VALUES (@p0,@p1,@p1,1,1,@p2,@p2)", ProjectID, code & "L", idint)
        Exec("INSERT INTO tran (idproject, doc_date, posted, cancelled) VALUES (@p0,'2017-06-10',1,0)", ProjectID)
        ' The interest is paid by the member on the income gl4. This test writes no loan row.
        Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES ((SELECT MAX(idtran) FROM tran),@p0,@p1,0,150)", idint, member)
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) SELECT @p0, iddoc_type, @p1, 0 FROM doc_type WHERE description='PATRONAGE REFUND'", ProjectID, code)

        Dim main As MDIParent1 = MainWindow()
        Raise(main, "PatronageRefundComputationNoReferenceToolStripMenuItem_Click")
        Dim f As frmPatRefComputationNoReference = main.MdiChildren.OfType(Of frmPatRefComputationNoReference)().First()
        Try
            f.dtMonthEndDate.Value = #6/1/2017#
            f.NumericUpDownNumberMonths.Value = 1
            PickDocument(Of frmSelectDocumentUnused)(code)
            Raise(f, "btnSelectDocument_Click")
            FailedRunKeepsTheSavedDetails(f)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SavingsInterestQuarterOverAYearEndFindsItsLowestBalance()
        EnsureAdmin()
        Dim idclient As Object = NewClient(False)
        Dim code As String = Unique("Y")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit) VALUES (@p0,@p1,@p1,0)", ProjectID, code)
        Dim idgl4 As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted, closed) VALUES (@p0,@p1,@p2,1,0)", ProjectID, idgl4, idclient)
        Dim idaccount As Object = Scalar("SELECT MAX(idaccount_register) FROM account_register")
        ' 1,000 before the quarter November to January, 600 withdrawn on 10 December.
        For Each line As Object() In {New Object() {#10/10/2025#, 0D, 1000D}, New Object() {#12/10/2025#, 600D, 0D}}
            Exec("INSERT INTO tran (idproject, doc_date, posted, cancelled) VALUES (@p0,@p1,1,0)", ProjectID, line(0))
            Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES ((SELECT MAX(idtran) FROM tran),@p0,@p1,@p2,@p3)", idgl4, idclient, line(1), line(2))
            Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES ((SELECT MAX(idtrandet) FROM trandet),@p0)", idaccount)
        Next

        Dim main As MDIParent1 = MainWindow()
        For Each screen As KeyValuePair(Of String, Type) In {New KeyValuePair(Of String, Type)("SavingsInterestToolStripMenuItem_Click", GetType(frmSavingsInterestNew)),
                                                             New KeyValuePair(Of String, Type)("SavingsInterest2ToolStripMenuItem_Click", GetType(frmSavingsInterest)),
                                                             New KeyValuePair(Of String, Type)("SavingsInterest3ToolStripMenuItem_Click", GetType(frmSavingsInterest3))}
            Raise(main, screen.Key)
            Dim f As Form = main.MdiChildren.First(Function(c) c.GetType() Is screen.Value)
            Try
                ShowAccounts(idgl4, code, CType(Field(f, "ComboBoxSavingsDeposit"), ComboBox), CType(Field(f, "cboAccountRegister"), ComboBox), CType(Field(f, "cboInterestExpense"), ComboBox))
                ' Uses the quarterly period and the lowest balance instead of the average.
                CType(Field(f, "RadioButtonQuarterly"), RadioButton).Checked = True
                CType(Field(f, "rbLowestBalance"), RadioButton).Checked = True
                ' A date of 15 November starts the quarter November to January, which crosses the
                ' year end.
                CType(Field(f, "dtMonthEndDate"), DateTimePicker).Value = #11/15/2025#
                CType(Field(f, "txtInterestPerAnnum"), TextBox).Text = "12"
                CType(Field(f, "txtMinimumBalanceToCompute"), TextBox).Text = "100"
                CType(Field(f, "chkComputeDormant"), CheckBox).Checked = True
                CType(Field(f, "btnProcess"), Button).PerformClick()
                Dim r As DataRow = CType(Field(f, "myDataSetSavings"), DataSet).Tables(0).Select("idaccount_register='" & idaccount.ToString() & "'")(0)
                ' The balance is 1,000 until 10 December and 1,000 − 600 = 400 after, so the
                ' lowest balance in the quarter is 400.
                Assert.Equal(400.0, CDbl(r("lowest")))
            Finally
                f.Close()
            End Try
        Next
    End Sub

End Class
