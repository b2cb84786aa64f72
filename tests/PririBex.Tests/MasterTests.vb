''' <summary>
''' Shared dialogs (client, GL, events), master files and setups, events and registration.
''' Each test makes its own rows (codes with a unique suffix) in the database the program made.
''' </summary>
Public Class MasterTests

    Private Shared Function NewClient(ByVal closed As Boolean) As String
        Dim code As String = Unique("T")
        Exec("INSERT INTO client (idproject, client_code, account_name, closed) VALUES (@p0,@p1,@p2,@p3)", ProjectID, code, "TEST " & code, closed)
        Return code
    End Function

    <Fact>
    Public Sub GroupAreaCellLeftBlankOrDuplicatedIsReportedAndKept()
        EnsureAdmin()
        Dim name As String = Unique("AREA ")
        ' The area is stored before the screen opens, so the name later written into the new row
        ' is already taken; that is what makes the second CellEndEdit report "Duplicate".
        Exec("INSERT INTO group_area (group_area, idproject) VALUES (@p0,@p1)", name, ProjectID)
        Using f As New frmGroupArea
            f.Show()
            Listed(f.DataGridView)
            Pump(300)
            ' The search is set to the stored area's name before the add. The Activated event
            ' raised later must keep both this search and the pending row.
            f.TextBoxSearch.Text = name
            ' On this screen ToolStripButtonAddLoanCharges_Type adds the new row, which becomes
            ' CurrentRow. The name column's index is then read by column name, so the test does
            ' not depend on the grid's column order.
            f.ToolStripButtonAddLoanCharges_Type.PerformClick()
            Dim cell As Integer = f.DataGridView.Columns("group_area").Index
            ' The new row's name cell is left without typing (DBNull), then given a name in use.
            Raise(f, "DataGridView_CellEndEdit", New DataGridViewCellEventArgs(cell, f.DataGridView.CurrentRow.Index))
            ' Messages are cleared only after the blank-cell end-edit. The later
            ' Contains("Duplicate") can then come only from the end-edit that follows, where the
            ' cell holds a name in use.
            Messages.Clear()
            f.DataGridView.CurrentRow.Cells(cell).Value = name
            Raise(f, "DataGridView_CellEndEdit", New DataGridViewCellEventArgs(cell, f.DataGridView.CurrentRow.Index))
            Assert.Contains("Duplicate", MessagesText())
            ' Coming back to the screen keeps the search and the unsaved row.
            Raise(f, "frmSelectLoanRelease_Activated")
            ' HasChanges still true after Activated shows that coming back to the screen neither
            ' reloaded the data nor dropped the unsaved row.
            Assert.True(CType(Field(f, "myDataSet"), DataSet).HasChanges())
            ' Rejecting the pending row before Close leaves nothing for the close to save, so the
            ' screen closes without trying to store the duplicate name again.
            CType(Field(f, "myDataSet"), DataSet).RejectChanges()
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub FiscalYearRenamedToAYearInUseIsRefused()
        ' MainWindow gives the MDI parent. Screens are opened through its menu handlers and then
        ' found among its MdiChildren, as in most tests below.
        Dim main As MDIParent1 = MainWindow()
        Dim first As String = Unique("Y")
        Dim second As String = Unique("Y")
        ' Both years are stored by one statement. Renaming the first to the second then asks the
        ' database to hold the same year twice, and the refusal is expected to surface as a
        ' "Duplicate" message.
        Exec("INSERT INTO fiscal_year (fiscal_year) VALUES (@p0), (@p1)", first, second)
        Try
            Raise(main, "FiscalYearToolStripMenuItem_Click")
            Pump(600)
            ' Single() stops the test if the menu click opened no fiscal year screen, or if one
            ' left open by an earlier test is still there.
            Dim f As frmFiscalYear = main.MdiChildren.OfType(Of frmFiscalYear)().Single()
            Dim years As DataSet = CType(Field(f, "myDataSetFiscal_Year"), DataSet)
            ' The rename goes straight into the screen's DataSet row, found by its old value, so
            ' the save has exactly one changed row to send.
            years.Tables(0).Select("fiscal_year='" & first & "'")(0)("fiscal_year") = second
            Messages.Clear()
            f.ButtonSave.PerformClick()
            Assert.Contains("Duplicate", MessagesText())
            ' Still counting one row under the old value shows that the refused save changed
            ' nothing in the database.
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM fiscal_year WHERE fiscal_year=@p0", first)))
            ' Closing saves it again (Yes); that save fails too, so the screen stays open.
            f.Close()
            ' The form still being among the MDI children is the sign that the close was cancelled
            ' after its save failed.
            Assert.Contains(f, main.MdiChildren)
            ' The edit is rejected so that CloseChildren in the Finally finds no change to save
            ' and can close the screen.
            years.RejectChanges()
        Finally
            ' Closing every child here, even after a failed assertion, matters because other tests
            ' pick screens out of MdiChildren with First() or Single(), and a leftover screen
            ' would be picked or would make Single() throw.
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub RankCellLeftBlankIsNoErrorAndARefusedSaveOnCloseKeepsItOpen()
        EnsureAdmin()
        Dim name As String = Unique("RANK ")
        ' The table and column names are backquoted because RANK is a reserved word in MySQL.
        Exec("INSERT INTO `rank` (`rank`) VALUES (@p0)", name)
        Using f As New frmRank
            f.Show()
            Listed(f.DataGridView)
            Pump(300)
            f.TextBoxSearch.Text = name
            f.ToolStripButtonAddLoanCharges_Type.PerformClick()
            Dim cell As Integer = f.DataGridView.Columns("rank").Index
            ' The end-edit runs on a row whose rank cell was never typed in. Unlike the group area
            ' test, no message is checked here; the test only goes on to show that the row is
            ' kept.
            Raise(f, "DataGridView_CellEndEdit", New DataGridViewCellEventArgs(cell, f.DataGridView.CurrentRow.Index))
            ' Coming back keeps the new row; given a rank in use, the save on close fails.
            Raise(f, "frmSelectLoanRelease_Activated")
            Assert.True(CType(Field(f, "myDataSet"), DataSet).HasChanges())
            ' The name is written after Activated, so the duplicate that is about to be refused is
            ' exactly the row that survived coming back to the screen.
            f.DataGridView.CurrentRow.Cells(cell).Value = name
            Messages.Clear()
            f.Close()
            ' Visible still true after Close means the close was cancelled. MessagesText() is the
            ' failure text, so whatever the screen reported shows up if the assertion fails.
            Assert.True(f.Visible, MessagesText())
            ' The rejected changes let the second Close go through, which the Using block relies
            ' on before it disposes the form.
            CType(Field(f, "myDataSet"), DataSet).RejectChanges()
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AccountSetupsStayOpenWhenTheSaveOnCloseFails()
        ' Setup > Credit Account Setup and Loan Setup: an account given a trans code in use, then the
        ' screen closed and the save accepted. The save fails, so the screen stays open with the edit.
        Dim main As MDIParent1 = MainWindow()
        ' Three GL accounts are used. The first, "taken", gets its own code as its trans_code,
        ' because @p1 appears twice in the insert, so that trans code is in use. The other two
        ' start with no trans code.
        Dim taken As String = Unique("T")
        Dim credit As String = Unique("9")
        Dim loan As String = Unique("8")
        ' The credit row has subsidiary 1 and account 1, and the loan row has debit 1, subsidiary
        ' 1 and account 0. Each setup screen is expected to list the one that suits it.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary, account, trans_code) VALUES (@p0,@p1,'HOLDER',0,0,0,@p1),(@p0,@p2,'CREDIT',0,1,1,NULL),(@p0,@p3,'LOAN',1,1,0,NULL)", ProjectID, taken, credit, loan)
        Raise(main, "AccountSetupToolStripMenuItem_Click")
        ' Both screens are opened before the Try, so the Finally can always reject and close both
        ' of them.
        Dim a As frmAccountSetup = main.MdiChildren.OfType(Of frmAccountSetup)().First()
        Raise(main, "LoanSetupToolStripMenuItem_Click")
        Dim l As frmLoanSetup = main.MdiChildren.OfType(Of frmLoanSetup)().First()
        ' Holding both screens in one array lets the loop and the Finally treat the two setups the
        ' same way.
        Dim screens As Form() = {a, l}
        Try
            Listed(a.DataGridViewAccount)
            Listed(l.DataGridViewLoan)
            For Each f As Form In screens
                ' One filter with both codes serves both screens. Each screen's table holds
                ' whichever of the two accounts it lists, and (0) takes that row. Its trans code
                ' is then set to the one in use.
                CType(Field(f, "myDataSet"), DataSet).Tables(0).Select("gl4_code IN ('" & credit & "','" & loan & "')")(0)("trans_code") = taken
                Messages.Clear()
                f.Close()
                ' Messages are cleared just before each Close, so the "Duplicate" found belongs to
                ' that screen's save on close and not to the other screen's.
                Assert.Contains("Duplicate", MessagesText())
                Assert.Contains(f, main.MdiChildren)
            Next
        Finally
            For Each f As Form In screens
                ' Pending edits are rejected first, so a Close here finds nothing to save and does
                ' not fail again.
                CType(Field(f, "myDataSet"), DataSet).RejectChanges()
                ' A screen that already closed is disposed, and calling Close on a disposed form
                ' throws, so those screens are skipped.
                If Not f.IsDisposed Then f.Close()
            Next
        End Try
    End Sub

    <Fact>
    Public Sub ClientDialogHandsBackTheChosenClient()
        EnsureAdmin()
        ' A closed client is used on purpose. This dialog still hands it back, and
        ' closed_account_return must then be True, unlike frmSelectClientNoClosed below, which is
        ' expected to list no closed client.
        Dim code As String = NewClient(True)
        Dim id As Object = Scalar("SELECT idclient FROM client WHERE client_code=@p0", code)
        Using f As New frmSelectClient
            ' ShowDialog blocks until the dialog closes, so the answer has to be registered
            ' beforehand. AnswerPicker is given the account name that NewClient built.
            AnswerPicker(Of frmSelectClient)("TEST " & code)
            Assert.Equal(DialogResult.OK, f.ShowDialog())
            ' Both sides are compared as strings, so the check does not depend on which numeric
            ' type the query and the return property each hold.
            Assert.Equal(CStr(id), CStr(f.Idclient_return))
            Assert.Equal(code, CStr(f.client_code_return))
            Assert.Equal("TEST " & code, CStr(f.client_name_return))
            Assert.True(f.closed_account_return)
        End Using
    End Sub

    <Fact>
    Public Sub ClientDialogWithoutClosedFindsNothingForAClosedClient()
        EnsureAdmin()
        Dim open_code As String = NewClient(False)
        Dim closed_code As String = NewClient(True)
        ' rows starts at -1. If the callback never ran, Equal(0, rows) fails instead of passing by
        ' default.
        Dim rows As Integer = -1
        Using f As New frmSelectClientNoClosed
            ' The callback works on the shown dialog d. It lists the grid, searches for the closed
            ' client's code, records the row count, and leaves with btnClose, which is expected to
            ' give Cancel.
            OnDialog(Of frmSelectClientNoClosed)(Sub(d)
                                                      Listed(d.DataGridView)
                                                      d.TextBoxSearch.Text = closed_code
                                                      rows = d.DataGridView.RowCount
                                                      d.btnClose.PerformClick()
                                                  End Sub)
            Assert.Equal(DialogResult.Cancel, f.ShowDialog())
            Assert.Equal(0, rows)
            ' A cancelled dialog leaves Idclient_return unset, so a caller gets no client back.
            Assert.Null(f.Idclient_return)
        End Using
        ' A fresh dialog instance is used for the open client, so nothing left over from the
        ' cancelled search affects the second search.
        Using f As New frmSelectClientNoClosed
            OnDialog(Of frmSelectClientNoClosed)(Sub(d)
                                                      Listed(d.DataGridView)
                                                      d.TextBoxSearch.Text = open_code
                                                      d.ButtonSelect.PerformClick()
                                                  End Sub)
            Assert.Equal(DialogResult.OK, f.ShowDialog())
            Assert.Equal(open_code, CStr(f.client_code_return))
        End Using
    End Sub

    <Fact>
    Public Sub GLDialogsListTheAccountsTheirCallersExpect()
        EnsureAdmin()
        Dim code As String = Unique("9")
        ' The account has debit, subsidiary and account all set to 0. frmSelectGL_All must still
        ' find it and return its id and name.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary, account) VALUES (@p0,@p1,@p2,0,0,0)", ProjectID, code, "TEST GL " & code)
        Dim id As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        Using f As New frmSelectGL_All
            OnDialog(Of frmSelectGL_All)(Sub(d)
                                              Listed(d.DataGridView)
                                              d.TextBoxSearch.Text = code
                                              d.ButtonSelect.PerformClick()
                                          End Sub)
            Assert.Equal(DialogResult.OK, f.ShowDialog())
            Assert.Equal(CStr(id), CStr(f.Idgl4_return))
            Assert.Equal("TEST GL " & code, CStr(f.gl4_name_return))
        End Using
        ' Not yet a client account: the savings/share setups' dialog does not list it.
        Dim rows As Integer = -1
        Using f As New frmSelectGL_Account
            OnDialog(Of frmSelectGL_Account)(Sub(d)
                                                  Listed(d.DataGridView)
                                                  d.TextBoxSearch.Text = code
                                                  rows = d.DataGridView.RowCount
                                                  d.btnClose.PerformClick()
                                              End Sub)
            Assert.Equal(DialogResult.Cancel, f.ShowDialog())
            Assert.Equal(0, rows)
        End Using
    End Sub

    <Fact>
    public Sub ElectionWinnersCountTheVotes()
        EnsureAdmin()
        Dim title As String = Unique("ELECTION ")
        ' The event is stored with today's date (CURDATE) and a unique description, which is then
        ' used both to find its id and as the search text in the events dialog.
        Exec("INSERT INTO events (events_desc, events_date) VALUES (@p0, CURDATE())", title)
        Dim idevents As Object = Scalar("SELECT idevents FROM events WHERE events_desc=@p0", title)
        Exec("INSERT INTO events_candidate_position (candidate_position) VALUES (@p0)", title)
        Dim idposition As Object = Scalar("SELECT idevents_candidate_position FROM events_candidate_position WHERE candidate_position=@p0", title)
        ' The precinct name is "P" followed by the last four digits of the clock ticks, from 0 to
        ' 9999; ticks ending in 4821 give "P4821". Its id is then read with LAST_INSERT_ID rather
        ' than looked up by name.
        Dim precinct As String = "P" & (DateTime.Now.Ticks Mod 10000).ToString()
        Exec("INSERT INTO events_precinct (precinct) VALUES (@p0)", precinct)
        Dim idprecinct As Object = Scalar("SELECT LAST_INSERT_ID()")
        Dim a As String = NewClient(False)
        Dim b As String = NewClient(False)
        For Each code As String In New String() {a, b}
            ' The INSERT ... SELECT turns each client code into its idclient and makes that client
            ' a candidate for the event's position.
            Exec("INSERT INTO events_election_candidates (idevents, idclient, idevents_candidate_position) SELECT @p0, idclient, @p1 FROM client WHERE client_code=@p2", idevents, idposition, code)
        Next
        ' Three members attend and cast one ballot each: two for a, one for b.
        Dim voters() As String = {a, b, NewClient(False)}
        ' votes(i) is the candidate chosen by voters(i). The third voter is a client who is not a
        ' candidate, so the ballots count two for a and one for b.
        Dim votes() As String = {a, a, b}
        For i As Integer = 0 To 2
            ' Attendance must be inserted first: the ballot insert that follows takes
            ' LAST_INSERT_ID() as its idevents_attendance, so nothing may be inserted between the
            ' two statements.
            Exec("INSERT INTO events_attendance (idevents, idevents_precinct, idclient) SELECT @p0, @p1, idclient FROM client WHERE client_code=@p2", idevents, idprecinct, voters(i))
            Exec("INSERT INTO events_ballot (idevents, idevents_attendance, iddoc_num) VALUES (@p0, LAST_INSERT_ID(), 0)", idevents)
            ' The ballot's own id is read right after its insert, before the detail rows change
            ' LAST_INSERT_ID.
            Dim idballot As Object = Scalar("SELECT LAST_INSERT_ID()")
            ' Each ballot gets one detail row per candidate of the event. The vote column is the
            ' comparison c.client_code=@p1, which is 1 for the chosen candidate and 0 for the
            ' other. After three ballots a has 1+1+0=2 and b has 0+0+1=1.
            Exec("INSERT INTO events_ballot_details (idevents_ballot, idevents_election_candidates, vote) SELECT @p0, ec.idevents_election_candidates, c.client_code=@p1 " & _
                 "FROM events_election_candidates ec JOIN client c ON ec.idclient=c.idclient WHERE ec.idevents=@p2", idballot, votes(i), idevents)
        Next
        Using f As New frmSelectEvents
            OnDialog(Of frmSelectEvents)(Sub(d)
                                              Listed(d.DataGridView)
                                              d.TextBoxSearch.Text = title
                                              d.ButtonSelect.PerformClick()
                                          End Sub)
            Assert.Equal(DialogResult.OK, f.ShowDialog())
            ' The id handed back by the events dialog must match the event made above, so the
            ' dialog's search on the description found the right row.
            Assert.Equal(CStr(idevents), CStr(f.idevents_return))
        End Using
        ' CountVotes is shared and is called without opening the screen. The first row is expected
        ' to have the most votes: a with 2, marked "WINNER", then b with 1 and an empty winner
        ' mark.
        Dim result As DataTable = frmEventsElectionWinners.CountVotes(idevents)
        Assert.Equal(2, result.Rows.Count)
        Assert.Equal(a, CStr(result.Rows(0)("client_code")))
        Assert.Equal(2L, CLng(result.Rows(0)("votes")))
        Assert.Equal("WINNER", CStr(result.Rows(0)("winner")))
        Assert.Equal(1L, CLng(result.Rows(1)("votes")))
        Assert.Equal("", CStr(result.Rows(1)("winner")))
    End Sub

    <Fact>
    Public Sub ChartOfAccountsListFillsItsReportData()
        EnsureAdmin()
        Dim code As String = Unique("8")
        ' Only the project, code and name are given. The assertion below counts every gl4 row of
        ' the project, so this account is included too.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name) VALUES (@p0,@p1,@p2)", ProjectID, code, "LIST " & code)
        Using f As New frmReportNewChartOfAccounts
            ' The expected count is read before FillChartOfAccounts runs, because arguments are
            ' evaluated left to right. The method's return value must equal the number of the
            ' project's gl4 rows.
            Assert.Equal(CInt(Scalar("SELECT COUNT(*) FROM gl4 WHERE idproject=@p0", ProjectID)), f.FillChartOfAccounts())
        End Using
    End Sub

    <Fact>
    Public Sub SignatoriesAreSavedPerDocument()
        EnsureAdmin()
        Dim name As String = Unique("TREASURER ")
        Using f As New frmSignatories
            ' document_pass is set before ShowDialog. GetSignatoriesValues then reads the saved
            ' names back under the same document name.
            f.document_pass = "FINANCIAL CONDITION"
            OnDialog(Of frmSignatories)(Sub(d)
                                             d.TextBoxHeading1.Text = "Prepared by:"
                                             d.TextBoxName1.Text = name
                                             d.TextBoxPosition1.Text = "Treasurer"
                                             d.ButtonSave.PerformClick()
                                         End Sub)
            Assert.Equal(DialogResult.OK, f.ShowDialog())
        End Using
        ' The first signatory's name read back for this document shows that the save went under
        ' that document.
        Assert.Equal(name, GetSignatoriesValues("FINANCIAL CONDITION").signature_name1)
    End Sub

    <Fact>
    Public Sub WrongLicenceKeyIsRefusedAndNothingIsKept()
        EnsureAdmin()
        ' The stored key value is kept so that the end of the test can show that the refused key
        ' overwrote nothing.
        Dim before As String = GetVariableValues("licensekey_withdrawalholdout")
        Using f As New frmLicensekeyWithdrawalHoldOut
            OnDialog(Of frmLicensekeyWithdrawalHoldOut)(Sub(d)
                                                             ' A made-up key is typed and Activate is pressed.
                                                             ' btnClose then closes the dialog, so the result
                                                             ' must not be OK.
                                                             d.TextBoxLicenseKey.Text = "0123456789ABCDEF"
                                                             d.ButtonActivate.PerformClick()
                                                             d.btnClose.PerformClick()
                                                         End Sub)
            Assert.NotEqual(DialogResult.OK, f.ShowDialog())
        End Using
        Assert.Contains("Invalid License Key", MessagesText())
        ' Check_License_Key_WithdrawalHoldOut staying False shows that the refused key did not
        ' turn the feature on.
        Assert.False(Check_License_Key_WithdrawalHoldOut())
        ' If(..., "") makes a missing value and a blank one compare alike, so the check does not
        ' depend on whether the variable existed before the test.
        Assert.Equal(If(before, ""), If(GetVariableValues("licensekey_withdrawalholdout"), ""))
    End Sub

    <Fact>
    Public Sub RefusedRegistrationReplyDoesNotActivate()
        EnsureAdmin()
        ' An installation row is made for the computer id TESTPC with the program's product code.
        ' MAX(idinstallation) then picks the newest row, even if earlier runs left other TESTPC
        ' rows behind.
        Exec("INSERT INTO installation (computerid, computer_name, product_code, date_created) VALUES ('TESTPC','TESTPC',@p0,CURDATE())", gsProductCode)
        Dim id As Object = Scalar("SELECT MAX(idinstallation) FROM installation WHERE computerid='TESTPC'")
        ' "refused" is passed as the reply. Save_Activation must return False, leave the
        ' activation column NULL and report "Activation refused".
        Assert.False(Save_Activation(CStr(id), "TESTPC", "TESTPC", gsProductCode, "refused"))
        Assert.True(IsDBNull(Scalar("SELECT activation FROM installation WHERE idinstallation=@p0", id)))
        Assert.Contains("Activation refused", MessagesText())
    End Sub

    <Fact>
    Public Sub MenuItemsOpenTheirScreens()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        ' Each key is a menu handler on the main window, and its value is the window title of the
        ' screen that handler should open. The check matches screens by Text, not by type.
        Dim items As New Dictionary(Of String, String) From {
            {"ChartOfAccountsToolStripMenuItem_Click", "Chart of Accounts"}, {"UsersToolStripMenuItem_Click", "Users File"},
            {"EventsRecordToolStripMenuItem_Click", "Events Record"}, {"ElectionWinnersToolStripMenuItem_Click", "Election Winners"},
            {"ConsolidatedSetupToolStripMenuItem_Click", "Consolidated Setup"}, {"DueFromToToolStripMenuItem_Click", "Due From/To"},
            {"OtherAssetsSetupToolStripMenuItem_Click", "Other Assets Setup"}, {"CustomPrintingToolStripMenuItem_Click", "Printing Setup"}}
        Try
            For Each item As KeyValuePair(Of String, String) In items
                Raise(main, item.Key)
                ' Each screen must be present after its own click. Screens opened by earlier items
                ' stay open until the Finally.
                Assert.Contains(main.MdiChildren, Function(c) c.Text = item.Value)
            Next
            ' A second click brings the open screen back instead of opening another.
            Raise(main, "ChartOfAccountsToolStripMenuItem_Click")
            ' Exactly one Chart of Accounts window after a second click shows that the open screen
            ' is reused rather than a second copy opened.
            Assert.Equal(1, main.MdiChildren.Count(Function(c) c.Text = "Chart of Accounts"))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub FiscalYearSavesTheYearAndItsMonthOnceOnly()
        Dim main As MDIParent1 = MainWindow()
        Raise(main, "FiscalYearToolStripMenuItem_Click")
        Dim f As frmFiscalYear = main.MdiChildren.OfType(Of frmFiscalYear)().First()
        ' DoEvents lets the newly shown screen handle its pending messages before its controls are
        ' used.
        Application.DoEvents()
        Try
            ' The new year is one above both 2099 and the highest stored year. Stored years that
            ' are not numbers, such as the Y-prefixed ones above, cast to 0 and do not raise it.
            ' With a highest numeric year of 2024 the result is 2100; with 2150 it is 2151. So the
            ' year is never one already in use.
            Dim year As Integer = CInt(Scalar("SELECT GREATEST(2099, IFNULL(MAX(CAST(fiscal_year AS UNSIGNED)),0))+1 FROM fiscal_year"))
            f.NumericUpDownYear.Value = year
            ' Adding the year stores it at once; the id lookup that follows depends on that.
            f.ToolStripButtonAddLoanCharges_Type.PerformClick()
            Dim idyear As Object = Scalar("SELECT idfiscal_year FROM fiscal_year WHERE fiscal_year=@p0", year.ToString())
            Assert.NotNull(idyear)
            ' A March date is picked, and the stored month is expected as the name "March".
            f.DateTimePickerFiscalMonth.Value = New Date(year, 3, 10)
            f.ToolStripButtonAddLoanType.PerformClick()
            f.ButtonSave.PerformClick()
            Assert.Equal("March", CStr(Scalar("SELECT fiscal_month FROM fiscal_month WHERE idfiscal_year=@p0", idyear)))
            ' The same year a second time is refused and not kept.
            f.ToolStripButtonAddLoanCharges_Type.PerformClick()
            Assert.Contains("Duplicate entry", MessagesText())
            Assert.Equal(1L, CLng(Scalar("SELECT count(*) FROM fiscal_year WHERE fiscal_year=@p0", year.ToString())))
        Finally
            ' Only this screen is closed, not every child. Nothing here is left unsaved that would
            ' stop the close.
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UsersAdministrationGrantsTheUserFromTheGridAndAddsAccess()
        Dim main As MDIParent1 = MainWindow()
        Raise(main, "UsersToolStripMenuItem_Click")
        Dim f As frmUsers = main.MdiChildren.OfType(Of frmUsers)().First()
        Listed(f.dgvUsers)
        Dim login As String = Unique("g")
        Try
            f.btnAdd.PerformClick()
            Dim grid As DataGridView = f.dgvUsers
            ' The values go straight into the DataRow behind the new grid row, so no cell edit
            ' events fire until the one raised below.
            Dim data As DataRow = CType(grid.CurrentRow.DataBoundItem, DataRowView).Row
            For Each c As String In {"user_name", "user_login", "employee_id", "initial", "position"}
                ' "initial" gets "TG", and every other required column gets the unique login,
                ' which is later used to find the user in both users and mysql.user.
                data(c) = If(c = "initial", "TG", login)
            Next
            ' The last required cell is finished: the grid's own handler asks "SUPERVISOR?" (No),
            ' grants the login and saves the row.
            grid.CurrentCell = grid.CurrentRow.Cells("position")
            ' No is the answer to the "SUPERVISOR?" question the handler asks.
            MessageAnswer = DialogResult.No
            Raise(f, "dgvUsers_CellEndEdit", New DataGridViewCellEventArgs(grid.CurrentCell.ColumnIndex, grid.CurrentRow.Index))
            Dim idusers As Object = Scalar("SELECT idusers FROM users WHERE user_login=@p0", login)
            Assert.True(idusers IsNot Nothing, MessagesText())
            ' RootQuery reads the server's account table. Exactly one row shows that a login with
            ' this user name was created on the server.
            Assert.Equal(1, RootQuery("SELECT user FROM mysql.user WHERE user='" & login & "'").Rows.Count)
            ' The login's rights reach the program's database only, not the server's own tables.
            Assert.Equal("N", CStr(RootQuery("SELECT Insert_priv FROM mysql.user WHERE user='" & login & "'").Rows(0)(0)))
            ' The first two entries of the access list are added one at a time, so two user_access
            ' rows are expected for the new user.
            For i As Integer = 0 To 1
                f.ListBoxAccessList.SelectedIndex = i
                f.btnAddAccess.PerformClick()
            Next
            Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM user_access WHERE idusers=@p0", idusers)))
        Finally
            ' The answer goes back to Yes so that later tests, and this Close, do not get the No
            ' meant for the supervisor question.
            MessageAnswer = DialogResult.Yes
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UsersResetPasswordGivesBack1234WithRightsOnTheProgramsDatabaseOnly()
        Dim main As MDIParent1 = MainWindow()
        Dim login As String = Unique("r")
        ' The login starts with a password other than "1234" & gsPw, so the connection test below
        ' can only succeed after the reset.
        RootQuery("CREATE USER '" & login & "'@'%' IDENTIFIED BY 'other" & gsPw & "'")
        ' Rights are granted on the program's database only, matching what the reset is expected
        ' to leave.
        RootQuery("GRANT select, insert, update, delete, execute ON pellebexdb.* TO '" & login & "'@'%'")
        Exec("INSERT INTO users (user_login, user_name, admin) VALUES (@p0,@p0,0)", login)
        Raise(main, "UsersToolStripMenuItem_Click")
        Dim f As frmUsers = main.MdiChildren.OfType(Of frmUsers)().First()
        Listed(f.dgvUsers)
        Try
            ' The current cell is put on the login's row, which is the user the reset acts on.
            f.dgvUsers.CurrentCell = f.dgvUsers.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("user_login").Value) = login).Cells("user_login")
            f.ButtonResetPassword.PerformClick()
            Assert.Contains("Reset Password successful", MessagesText())
            ' Open throws if the server refuses the new password, which ends the test there.
            Using c As New MySql.Data.MySqlClient.MySqlConnection("server=" & Server & ";user id=" & login & ";password=1234" & gsPw & ";database=pellebexdb")
                c.Open()
            End Using
            ' Insert_priv "N" on the server-wide row shows that the reset did not grant rights on
            ' every database.
            Assert.Equal("N", CStr(RootQuery("SELECT Insert_priv FROM mysql.user WHERE user='" & login & "'").Rows(0)(0)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UsersNewRowLeftNamelessThenClosedWithASearchSavesWithoutError()
        Dim main As MDIParent1 = MainWindow()
        Raise(main, "UsersToolStripMenuItem_Click")
        Dim f As frmUsers = main.MdiChildren.OfType(Of frmUsers)().First()
        Listed(f.dgvUsers)
        ' The user count is taken before the add, so the final check proves the nameless row was
        ' dropped and not saved.
        Dim users As Long = CLng(Scalar("SELECT COUNT(*) FROM users"))
        f.btnAdd.PerformClick()
        Dim grid As DataGridView = f.dgvUsers
        grid.CurrentCell = grid.CurrentRow.Cells("user_name")
        Messages.Clear()
        ' The new row's name cell is left without typing (DBNull).
        Raise(f, "dgvUsers_CellEndEdit", New DataGridViewCellEventArgs(grid.CurrentCell.ColumnIndex, grid.CurrentRow.Index))
        ' A search hides the pending row; Yes on close drops that row alone and saves.
        f.ToolStripTextBoxSearch.Text = "a"
        f.Close()
        ' The whole message text is compared exactly: the save question and then the success
        ' report, joined by vbLf. No third message, such as an error, may appear.
        Assert.Equal("Users File: Your changes haven't been saved yet. Do you want to save them?" & vbLf & "Users File: Save successfully.", MessagesText())
        Assert.Equal(users, CLng(Scalar("SELECT COUNT(*) FROM users")))
    End Sub

    <Fact>
    Public Sub WithdrawalSetupSetsNoHoldOutForAUserWithoutTheRight()
        Dim main As MDIParent1 = MainWindow()
        Dim code As String = Unique("W")
        ' The account has withdrawal, account and subsidiary set to 1, so it is expected among the
        ' Withdrawal Setup's accounts.
        Exec("INSERT INTO gl4 (idproject, idgl3, gl4_code, gl4_name, account, subsidiary, withdrawal) VALUES (@p0,0,@p1,@p1,1,1,1)", ProjectID, code)
        ' gbAdminStatus and gsUserID are shared globals. They are saved here and put back in the
        ' Finally so that later tests run as before.
        Dim wasAdmin As Boolean = gbAdminStatus, wasUser As String = gsUserID
        gbAdminStatus = False
        gsUserID = "0"
        Try
            Raise(main, "WitdrawalSetupToolStripMenuItem_Click")
            Dim f As frmWithdrawalSetup = main.MdiChildren.OfType(Of frmWithdrawalSetup)().First()
            Listed(f.DataGridViewAccount)
            Dim g As DataGridView = f.DataGridViewAccount
            g.CurrentCell = g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("gl4_code").Value) = code).Cells("gl4_code")
            f.TextBoxHoldOutAmount.Text = "50"
            f.ButtonSetHoldOut.PerformClick()
            f.Close()
            ' IFNULL counts a NULL hold out as 0, so the check passes only if no amount was
            ' stored, whether the column stayed NULL or 0.
            Assert.Equal(0D, CDec(Scalar("SELECT IFNULL(hold_out_amount,0) FROM gl4 WHERE gl4_code=@p0", code)))
        Finally
            gbAdminStatus = wasAdmin
            gsUserID = wasUser
        End Try
    End Sub

    ''' <summary>
    ''' Other Assets, Other Liabilities and Undivided Profits Setup opened by a user without admin status
    ''' or the right: Enter on an account cell, whose Select GL button is off, picks no account.
    ''' </summary>
    <Fact>
    Public Sub ConsolidatedSetupsPickNoAccountOnEnterForAUserWithoutTheRight()
        Dim main As MDIParent1 = MainWindow()
        Dim code As String = Unique("O")
        ' This account goes to the project with the lowest id, not to ProjectID. It is what the
        ' picker would answer if it were opened.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name) SELECT MIN(idproject), @p0, @p0 FROM project", code)
        Dim wasAdmin As Boolean = gbAdminStatus, wasUser As String = gsUserID
        ' Each pair holds a menu handler and a table name. The table name is also the prefix of
        ' the title column, the source of the title column name in the SQL, and the label of a
        ' failing assertion.
        For Each screen As String() In {({"OtherAssetsSetupToolStripMenuItem_Click", "other_assets"}), ({"OtherLiabilitiesSetupToolStripMenuItem_Click", "other_liabilities"}),
                                         ({"UndividedProfitsSetupToolStripMenuItem_Click", "undivided_profits"})}
            Dim title As String = Unique("T")
            ' A row with a unique title is stored in each table, so its account1 starts as NULL
            ' and can be found in the grid by title.
            Exec("INSERT INTO " & screen(1) & " (" & screen(1) & "_title) VALUES (@p0)", title)
            gbAdminStatus = False
            gsUserID = "0"
            Try
                ' The children are taken before the click; Except then yields the newly opened
                ' screen. Single fails if the click opened none or more than one.
                Dim before As Form() = main.MdiChildren
                Raise(main, screen(0))
                Dim f As Form = main.MdiChildren.Except(before).Single()
                ' The three screens are different types, so the grid is reached by field name
                ' through Field.
                Dim g As DataGridView = CType(Field(f, "DataGridViewAccount"), DataGridView)
                Listed(g)
                g.CurrentCell = g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(screen(1) & "_title").Value) = title).Cells("account1")
                ' The picker is primed with the code. If Enter did open it, an account would be
                ' picked, and the NULL check below would fail.
                AnswerPicker(Of frmSelectGL_All_PerProject)(code)
                Raise(f, "DataGridViewAccount_KeyDown", New KeyEventArgs(Keys.Enter))
                f.Close()
            Finally
                gbAdminStatus = wasAdmin
                gsUserID = wasUser
            End Try
            ' The check runs after the Finally has restored the user, for each screen in turn,
            ' with the handler name as the failure label.
            Assert.True(IsDBNull(Scalar("SELECT account1 FROM " & screen(1) & " WHERE " & screen(1) & "_title=@p0", title)), screen(0))
        Next
    End Sub

    <Fact>
    Public Sub LoanSetupAddsTheLoanAccountAndSavesItsFinesRate()
        Dim main As MDIParent1 = MainWindow()
        Dim code As String = Unique("8")
        ' Two loan accounts are made: the code itself with subsidiary 0, and code & "B" with
        ' subsidiary 1. Adding the first to the Loan Setup is expected to turn its subsidiary flag
        ' on.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary, account) VALUES (@p0,@p1,@p2,1,0,0),(@p0,@p3,@p3,1,1,0)", ProjectID, code, "LOAN " & code, code & "B")
        Raise(main, "LoanSetupToolStripMenuItem_Click")
        Dim f As frmLoanSetup = main.MdiChildren.OfType(Of frmLoanSetup)().First()
        Try
            Listed(f.DataGridViewLoan)
            ' The GL dialog's callback is set before the add button, which is what opens
            ' frmSelectGL_All.
            OnDialog(Of frmSelectGL_All)(Sub(d)
                                              Listed(d.DataGridView)
                                              d.TextBoxSearch.Text = code
                                              d.ButtonSelect.PerformClick()
                                          End Sub)
            f.ToolStripButtonAddLoan.PerformClick()
            Assert.True(CBool(Scalar("SELECT subsidiary FROM gl4 WHERE gl4_code=@p0", code)))
            ' The rate is changed in the DataSet row for this code, and Save must write it to gl4.
            Dim row As DataRow = CType(Field(f, "myDataSet"), DataSet).Tables(0).Select("gl4_code='" & code & "'")(0)
            row("fines_rate") = 3
            f.ButtonSave.PerformClick()
            Assert.Equal(3D, CDec(Scalar("SELECT fines_rate FROM gl4 WHERE gl4_code=@p0", code)))
            ' A rate typed on this loan and a reset on another: the prompt saves the rate.
            row("fines_rate") = 4
            ' The current cell moves to the B row, so the reset acts on the other loan while this
            ' loan's rate is still unsaved.
            f.DataGridViewLoan.CurrentCell = f.DataGridViewLoan.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("gl4_code").Value) = code & "B").Cells("gl4_code")
            f.ButtonResetService.PerformClick()
            Assert.Equal(4D, CDec(Scalar("SELECT fines_rate FROM gl4 WHERE gl4_code=@p0", code)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ClientCreateAccountOpensTheAccountTickedAfterASearch()
        ' File > Clients > Create Account: a search typed, then the one account listed ticked and saved.
        Dim main As MDIParent1 = MainWindow()
        Dim code As String = NewClient(False)
        Dim gl_code As String = Unique("9")
        ' Two client accounts are made, FIRST and TICKED. The search narrows the list to TICKED,
        ' so Rows(0) is that account, and FIRST must not be opened.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, subsidiary, account) VALUES (@p0,@p1,'FIRST',1,1),(@p0,@p2,'TICKED',1,1)", ProjectID, Unique("0"), gl_code)
        ' Two unused, uncancelled numbers of the ACCOUNT REGISTER document type are stored for the
        ' project before Create Account runs.
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used, cancelled) VALUES (@p0,@p1,@p2,0,0),(@p0,@p1,@p3,0,0)", ProjectID, GetDocTypeID("ACCOUNT REGISTER"), Unique("7"), Unique("7"))
        Raise(main, "ClientsToolStripMenuItem_Click")
        Dim f As frmClient = main.MdiChildren.OfType(Of frmClient)().First()
        Try
            ' The client is picked by name through the Search button, so Create Account works on
            ' that client.
            AnswerPicker(Of frmSelectClient)("TEST " & code)
            f.ButtonSearch.PerformClick()
            OnDialog(Of frmAccountSetupClient)(Sub(d)
                                                   Listed(d.DataGridViewAccount)
                                                   d.TextBoxSearch.Text = gl_code
                                                   d.DataGridViewAccount.Rows(0).Cells("selected").Value = True
                                                   d.ButtonSave.PerformClick()
                                               End Sub)
            f.ButtonCreateAccount.PerformClick()
            ' GROUP_CONCAT of the client's account names must be exactly "TICKED", so one register
            ' row was made, and for the ticked account only.
            Assert.True("TICKED" = Scalar("SELECT GROUP_CONCAT(g.gl4_name) FROM account_register a JOIN client c ON c.idclient=a.idclient JOIN gl4 g ON g.idgl4=a.idgl4 WHERE c.client_code=@p0", code) & "", MessagesText())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SearchesTakeBracketsAndWildcardsAsText()
        ' Setup > Credit Account Setup: a search holding [, ] and * lists the account named with them.
        Dim main As MDIParent1 = MainWindow()
        Dim code As String = Unique("9")
        ' The name holds [, ] and *, which a DataView RowFilter LIKE pattern treats as brackets
        ' and a wildcard. The search must still list exactly this one account.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary, account) VALUES (@p0,@p1,@p2,0,1,1)", ProjectID, code, "[S*] " & code)
        Raise(main, "AccountSetupToolStripMenuItem_Click")
        Dim f As frmAccountSetup = main.MdiChildren.OfType(Of frmAccountSetup)().First()
        Try
            Listed(f.DataGridViewAccount)
            f.TextBoxSearch.Text = "[S*] " & code
            Assert.Equal(1, f.DataGridViewAccount.RowCount)
        Finally
            f.Close()
        End Try
        ' File > Chart of Accounts: a search with an unclosed [ and * lists nothing, with no error.
        Raise(main, "ChartOfAccountsToolStripMenuItem_Click")
        Dim c As frmChartofAccounts = main.MdiChildren.OfType(Of frmChartofAccounts)().First()
        Try
            Listed(c.DataGridViewGL4)
            ' An unclosed bracket followed by * is a malformed LIKE pattern for a RowFilter. The
            ' screen is expected to show no rows and raise no error.
            c.ToolStripTextBoxSearch.Text = "[A*B"
            Assert.Equal(0, c.DataGridViewGL4.RowCount)
        Finally
            c.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LoanChargesAddsATermForTheChosenLoan()
        Dim main As MDIParent1 = MainWindow()
        Dim code As String = Unique("7")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary, account) VALUES (@p0,@p1,@p2,1,1,0)", ProjectID, code, "LOAN " & code)
        Dim idgl4 As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        Raise(main, "LoanChargesToolStripMenuItem1_Click")
        Dim f As frmLoanCharges = main.MdiChildren.OfType(Of frmLoanCharges)().First()
        Try
            ' Polls the screen's loaded field up to 100 times, with DoEvents and a 50 ms sleep
            ' each time, so at most about 5 seconds. If it never loads, the loop just ends and the
            ' steps below fail.
            For i As Integer = 1 To 100
                If CBool(Field(f, "loaded")) Then Exit For
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Next
            ' The loan type combo is set by its value, the account's idgl4, so the profile added
            ' next belongs to this loan.
            f.ComboBoxLoanType.SelectedValue = idgl4
            f.ToolStripButtonAddLoanCharges_Type.PerformClick()
            ' The added profile's interest_type must be "YEAR".
            Assert.Equal("YEAR", CStr(Scalar("SELECT interest_type FROM loan_charges_type WHERE idgl4=@p0", idgl4)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DocumentIssuanceDeletesTheChosenNumber()
        Dim main As MDIParent1 = MainWindow()
        Dim num As String = Unique("D")
        ' The type code is "D" plus the last four characters of num, so "D12345678" gives "D5678".
        ' Because this short code can repeat, the type's id is looked up by its unique
        ' description.
        Exec("INSERT INTO doc_type (doc_type, description) VALUES (@p0,@p1)", "D" & Right(num, 4), "TEST " & num)
        Dim idtype As Object = Scalar("SELECT iddoc_type FROM doc_type WHERE description=@p0", "TEST " & num)
        ' Two numbers of the new type are stored, num & "1" and num & "2". Deleting the second
        ' must leave the first.
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,@p1,@p2,0),(@p0,@p1,@p3,0)", ProjectID, idtype, num & "1", num & "2")
        Raise(main, "DocumentIssuanceToolStripMenuItem_Click")
        Dim f As frmDocumentIssuance = main.MdiChildren.OfType(Of frmDocumentIssuance)().First()
        Try
            Listed(f.dgvDocNum)
            ' Opened, the screen has the first document type picked.
            Dim first As Object = Scalar("SELECT iddoc_type FROM doc_type WHERE doc_type <> 'FB' ORDER BY description LIMIT 1")
            Assert.Equal(CLng(first), CLng(If(f.ListBox1.SelectedValue, 0)))
            f.ListBox1.SelectedValue = idtype
            ' The second listed number is chosen. The asserts show it is num & "2" that is deleted
            ' while num & "1" remains.
            f.dgvDocNum.CurrentCell = f.dgvDocNum.Rows(1).Cells("doc_num")
            f.btnDelete.PerformClick()
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM doc_num WHERE doc_num=@p0", num & "2")))
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM doc_num WHERE doc_num=@p0", num & "1")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ANewInstallationsProjectHasAForwardDate()
        Dim main As MDIParent1 = MainWindow()
        ' The message count is kept so that the later check looks only at messages shown during
        ' this test.
        Dim shown As Integer = Messages.Count
        Try
            Raise(main, "ProjectsToolStripMenuItem_Click")
            Pump(500)
            ' A past period between the forward date and the system date (capped by the valid date).
            Dim project As frmProject2 = main.MdiChildren.OfType(Of frmProject2)().First()
            project.CheckBoxAllowPastPeriod.Checked = True
            project.DateTimePickerPastPeriod.Select()
            project.DateTimePickerPastPeriod.Value = #8/28/2010#
            project.Close()
            ' The project screen being disposed shows that the close went through; MessagesText
            ' explains it if not.
            Assert.True(project.IsDisposed, MessagesText())
            ' The past period chosen is stored as past_period_date and read back to its date part.
            Assert.Equal(#8/28/2010#, CDate(GetVariableValues("past_period_date")).Date)
            Raise(main, "ForwardBalanceLoanToolStripMenuItem_Click")
            Pump(500)
            ' No message shown since the start may mention DBNull, so opening Forward Balance must
            ' not read a NULL as a value.
            Assert.DoesNotContain("DBNull", String.Join(vbLf, Messages.Skip(shown)))
            ' The forward balance screen's document date must equal GetForwardDate().
            Assert.Equal(GetForwardDate(), main.MdiChildren.OfType(Of frmTranForwardBalance)().First().DateTimePickerDocDate.Value)
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' Project Management: the three accounts chosen, closed and opened again from the menu, are
    ''' shown again and kept.
    ''' </summary>
    <Fact>
    Public Sub ProjectManagementShowsAndKeepsTheChosenAccounts()
        Dim main As MDIParent1 = MainWindow()
        ' Two accounts, each with subsidiary 1 and account 1, are stored so the three combo boxes
        ' have choices to pick from.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, subsidiary, account) VALUES (@p0,@p1,@p1,1,1),(@p0,@p2,@p2,1,1)", ProjectID, Unique("PA"), Unique("PB"))
        Dim shown As String() = PickedAndShownAgain(main, "ProjectsToolStripMenuItem", "ComboBoxAccount", "ComboBoxAccount2", "ComboBoxAccount3")
        Assert.Equal(shown(0), shown(1))
        ' The first string has the form "menu item: first,second,third". It must match the three
        ' project_privacy_account variables, so what was shown again is also what was kept.
        Assert.Equal(shown(0), "ProjectsToolStripMenuItem: " & String.Join(",", {GetVariableValues("project_privacy_account_1"), GetVariableValues("project_privacy_account_2"), GetVariableValues("project_privacy_account_3")}))
    End Sub

    ''' <summary>
    ''' Setup > Check Issuance: the same bank account, and the same check numbers of a bank, added a
    ''' second time are refused as duplicates and stored once.
    ''' </summary>
    <Fact>
    Public Sub CheckIssuanceRefusesTheSameBankAndCheckNumbersTwice()
        Dim main As MDIParent1 = MainWindow()
        Dim code As String = Unique("7")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name) VALUES (@p0,@p1,@p2)", ProjectID, code, "BANK " & code)
        ' This screen is opened by clicking the menu item itself rather than by raising its
        ' handler.
        main.CheckIssuanceToolStripMenuItem1.PerformClick()
        Dim f As frmCheckIssuance2 = main.MdiChildren.OfType(Of frmCheckIssuance2)().First()
        ' The lambda takes the FROM part. Whatever text it is given must alias bank_our as b,
        ' because the join uses b.idgl4.
        Dim count = Function(table As String) CLng(Scalar("SELECT COUNT(*) FROM " & table & " JOIN gl4 g ON b.idgl4=g.idgl4 WHERE g.gl4_code=@p0", code))
        Try
            Listed(f.DataGridViewBankOur)
            Messages.Clear()
            ' The same account is picked twice, so the second add is the one expected to be
            ' refused.
            For i As Integer = 1 To 2
                AnswerPicker(Of frmSelectGL_All)(code)
                f.ToolStripButtonAddBank.PerformClick()
                Pump(300)
            Next
            Assert.Contains("Add Bank: Duplicate entry.", MessagesText())
            Assert.Equal(1L, count("bank_our b"))
            ' The bank row for this account is made current, which the check numbers below are
            ' added to.
            f.DataGridViewBankOur.CurrentCell = f.DataGridViewBankOur.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("gl4_code").Value) = code).Cells("bankname")
            f.TextBoxStartingNumber.Text = "100"
            f.TextBoxNumberItems.Text = "3"
            ' A start of 100 with 3 items adds three numbers. The identical second click must be
            ' refused, so the count stays 3, not 6.
            f.ButtonAddCheck.PerformClick()
            f.ButtonAddCheck.PerformClick()
            Assert.Contains("Add Check: Duplicate entry.", MessagesText())
            Assert.Equal(3L, count("check_num c JOIN bank_our b ON c.idbank_our=b.idbank_our"))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Setup > Check Issuance: a refused bank leaves the banks that the search shows, and check
    ''' numbers refused as duplicates are not sent again with the next ones.
    ''' </summary>
    <Fact>
    Public Sub CheckIssuanceKeepsTheListAfterARefusedAdd()
        Dim main As MDIParent1 = MainWindow()
        Dim code As String = Unique("7")
        ' Two banks are made, code & "1" and code & "2", named with the same "BANK " prefix.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name) VALUES (@p0,@p1,@p2),(@p0,@p3,@p4)", ProjectID, code & "1", "BANK " & code & "1", code & "2", "BANK " & code & "2")
        main.CheckIssuanceToolStripMenuItem1.PerformClick()
        Dim f As frmCheckIssuance2 = main.MdiChildren.OfType(Of frmCheckIssuance2)().First()
        Try
            Listed(f.DataGridViewBankOur)
            Messages.Clear()
            ' The third entry picks bank 2 again, so it is the refused add. After each add the
            ' search narrows the grid to bank 1, so the grid ends with one row.
            For Each gl As String In {"1", "2", "2"}
                AnswerPicker(Of frmSelectGL_All)(code & gl)
                f.ToolStripButtonAddBank.PerformClick()
                Pump(300)
                ' The second bank is added again while the search shows the first bank only.
                f.ToolStripTextBoxSearchBank.Text = "BANK " & code & "1"
            Next
            Assert.Contains("Add Bank: Duplicate entry.", MessagesText())
            Assert.Equal(1, f.DataGridViewBankOur.RowCount)
            ' Each start adds one number to the only listed bank. The repeated 100 is refused, so
            ' bank 1 ends with two numbers, 100 and 200.
            For Each start As String In {"100", "100", "200"}
                f.TextBoxStartingNumber.Text = start
                f.TextBoxNumberItems.Text = "1"
                f.ButtonAddCheck.PerformClick()
            Next
            Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM check_num c JOIN bank_our b ON c.idbank_our=b.idbank_our JOIN gl4 g ON b.idgl4=g.idgl4 WHERE g.gl4_code=@p0", code & "1")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PrintingSetupAddsAndSavesTheDefaultLayout()
        Dim main As MDIParent1 = MainWindow()
        Raise(main, "PrintingSetupToolStripMenuItem1_Click")
        Dim f As frmPrintingSetup = main.MdiChildren.OfType(Of frmPrintingSetup)().First()
        Try
            ' The layout is deleted after the screen opens, so the add starts with no JOURNAL
            ' VOUCHER row in the database.
            Exec("DELETE FROM printerset WHERE doc_type='JOURNAL VOUCHER'")
            Listed(f.DataGridView1)
            ' FindString gives the index of the first item that starts with "JOURNAL VOUCHER".
            f.ComboBoxPrintingType.SelectedIndex = f.ComboBoxPrintingType.FindString("JOURNAL VOUCHER")
            f.ButtonAdd.PerformClick()
            f.ButtonSave.PerformClick()
            Assert.Equal("7pt", CStr(Scalar("SELECT font_size FROM printerset WHERE doc_type='JOURNAL VOUCHER'")))
            ' GetPrintingParameters must also read the new layout's "7pt" font size back.
            Assert.Equal("7pt", GetPrintingParameters("JOURNAL VOUCHER").printing_font_size)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ChartOfAccountsSavesATitleAndADebitAndRefreshKeepsTheLists()
        Dim main As MDIParent1 = MainWindow()
        Raise(main, "ChartOfAccountsToolStripMenuItem_Click")
        Dim f As frmChartofAccounts = main.MdiChildren.OfType(Of frmChartofAccounts)().First()
        Try
            Listed(f.DataGridViewGL2)
            ' Two new second-level accounts, saved at once when the second one's title, typed into the
            ' title column which the grid shows, is left: each takes its own id as its code.
            Dim title As String = Unique("CURRENT ASSETS ")
            Dim other As String = Unique("OTHER ASSETS ")
            Dim grid As DataGridView = f.DataGridViewGL2
            f.ButtonAdd2ndLevel.PerformClick()
            ' The first new row gets its name through the cell only; no end-edit runs for it.
            grid.CurrentRow.Cells("gl2_name").Value = other
            f.ButtonAdd2ndLevel.PerformClick()
            ' A width over 100 shows that the title column is shown, not collapsed.
            Assert.True(grid.Columns("gl2_name").Width > 100)
            grid.CurrentCell = grid.CurrentRow.Cells("gl2_name")
            grid.CurrentCell.Value = title
            ' One end-edit on the second row must save both new rows.
            Raise(f, "DataGridViewGL2_CellEndEdit", New DataGridViewCellEventArgs(grid.CurrentCell.ColumnIndex, grid.CurrentRow.Index))
            Dim idgl2 As Object = Scalar("SELECT idgl2 FROM gl2 WHERE gl2_name=@p0", title)
            Assert.NotNull(idgl2)
            ' Both rows must have gl2_code equal to their own id as text, so each took its id as
            ' its code.
            Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM gl2 WHERE gl2_name IN (@p0,@p1) AND gl2_code=CAST(idgl2 AS CHAR)", title, other)))
            ' A third-level account is placed under the new second level, and its id is read next
            ' by LAST_INSERT_ID.
            Exec("INSERT INTO gl3 (idgl2, gl3_code, gl3_code_level, gl3_name) VALUES (@p0, @p1, @p1, 'CASH')", idgl2, Unique("3"))
            Dim idgl3 As Object = Scalar("SELECT LAST_INSERT_ID()")
            For Each name As String In {"CASH ON HAND", "CASH IN BANK"}
                ' Both detailed accounts start with debit 1 under that third level.
                Exec("INSERT INTO gl4 (idproject, idgl3, gl4_code, gl4_name, debit, date_created) VALUES (@p0, @p1, @p2, @p3, 1, NOW())", ProjectID, idgl3, Unique("4"), name)
            Next
            ' Refresh lists the chosen first level's accounts again.
            f.ButtonRefresh.PerformClick()
            Assert.Equal("ASSETS", f.ComboBoxFirstLevel.Text)
            ' Choosing the title row must list its one third-level account and its two detailed
            ' accounts.
            grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("gl2_name").Value) = title).Cells("gl2_name")
            Pump(300)
            Assert.Equal(1, f.DataGridViewGL3.RowCount)
            Dim details As DataGridView = f.DataGridViewGL4
            Assert.Equal(2, details.RowCount)
            ' A click on the second Debit lands while the first account is still current (its save
            ' runs on the way): the box is not changed, as on .NET. The next click on it, now current,
            ' unticks it, and leaving the cell saves it.
            details.CurrentCell = details.Rows(0).Cells("debit")
            CallPrivate(details, "OnCellContentClick", New DataGridViewCellEventArgs(details.Columns("debit").Index, 1))
            details.CurrentCell = details.Rows(1).Cells("debit")
            CallPrivate(details, "OnCellContentClick", New DataGridViewCellEventArgs(details.Columns("debit").Index, 1))
            details.CurrentCell = details.Rows(1).Cells("gl4_name")
            ' Only CASH IN BANK must lose its debit. The first click, made while CASH ON HAND was
            ' current, changed nothing.
            Assert.False(CBool(Scalar("SELECT debit FROM gl4 WHERE idgl3=@p0 AND gl4_name='CASH IN BANK'", idgl3)))
            ' A new detailed account, saved when its name is left, is logged as an ADD of its own code.
            Dim code As String = Unique("4")
            f.ButtonAddDetails.PerformClick()
            details.CurrentRow.Cells("gl4_code").Value = code
            details.CurrentCell = details.CurrentRow.Cells("gl4_name")
            details.CurrentCell.Value = "PETTY CASH"
            Raise(f, "DataGridViewGL4_CellEndEdit", New DataGridViewCellEventArgs(details.CurrentCell.ColumnIndex, details.CurrentRow.Index))
            ' The audit trail's description is the code, " - ", and the name, and its activity
            ' must be ADD.
            Assert.Equal("ADD", CStr(Scalar("SELECT user_activity FROM audit_trail WHERE section='CHART' AND description=@p0", code & " - PETTY CASH")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AccountVerificationShowsAMigratedClient()
        Dim main As MDIParent1 = MainWindow()
        ' A client as Client Migration inserts it: no health care value.
        Dim code As String = Unique("M")
        ' The INSERT ... SET form gives no health care value, leaving the column as the table's
        ' own default.
        Exec("INSERT INTO client SET idproject=@p0, client_code=@p1, account_name=@p2, date_created=NOW(), idusers=@p3", ProjectID, code, "MIGRATED " & code, gsUserID)
        Raise(main, "AccountVerification5ToolStripMenuItem_Click")
        Dim f As frmClientVerification5 = main.MdiChildren.OfType(Of frmClientVerification5)().First()
        Try
            Pump(500)
            AnswerPicker(Of frmSelectClient)("MIGRATED " & code)
            f.ButtonSearch.PerformClick()
            ' The health care box is on Other Info: shown, its binding reads the client's value.
            f.TabControl1.SelectedTab = f.TabPageOtherInfo
            Pump(500)
            Assert.Equal(code, f.TextBoxClientCode.Text)
            ' IsHandleCreated shows that the box was created when its tab was shown, so its
            ' binding has read the client's value.
            Assert.True(f.CheckBoxHealthCare.IsHandleCreated)
            Assert.False(f.CheckBoxHealthCare.Checked)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub NewClientKeepsTheBeneficiariesAddedBeforeItsFirstSave()
        Dim main As MDIParent1 = MainWindow()
        ' The Clients screen is opened by clicking the menu item itself.
        main.ClientsToolStripMenuItem.PerformClick()
        Dim f As frmClient = main.MdiChildren.OfType(Of frmClient)().First()
        Try
            Pump(500)
            Dim code As String = Unique("N")
            f.ButtonAdd.PerformClick()
            f.TextBoxClientCode.Text = code
            f.TextBoxAccountName.Text = "NEW " & code
            ' The beneficiary is added before the client has been saved, so its row cannot yet
            ' hold a stored client id.
            f.ToolStripButtonAddBeneficiary.PerformClick()
            f.DataGridViewBeneficiary.CurrentRow.Cells("name").Value = "HEIR " & code
            f.ButtonSave.PerformClick()
            ' The beneficiary's idclient must equal the new client's id, so the first save tied it
            ' to the client.
            Assert.Equal(Scalar("SELECT idclient FROM client WHERE client_code=@p0", code), Scalar("SELECT idclient FROM beneficiary WHERE name=@p0", "HEIR " & code))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ReferenceGuideShowsItsPages()
        Dim main As MDIParent1 = MainWindow()
        ' The guide the build puts beside PririBex.exe, put beside the program that runs here (the
        ' test runner, Application.StartupPath) as an installation has it.
        Dim shipped As String = IO.Path.GetDirectoryName(GetType(frmHelp).Assembly.Location)
        ' Every HTML page below the guide folder is found, including those in sub-folders.
        For Each page As String In IO.Directory.GetFiles(IO.Path.Combine(shipped, "PririBex Reference Guide"), "*.html", IO.SearchOption.AllDirectories)
            ' Substring cuts the shipped folder off the front, keeping the leading separator. A
            ' page at <shipped>\Guide\a.html becomes <StartupPath>\Guide\a.html.
            Dim copy As String = Application.StartupPath & page.Substring(shipped.Length)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(copy))
            ' True overwrites copies left by an earlier run.
            IO.File.Copy(page, copy, True)
        Next
        Try
            Raise(main, "CitrusGuideToolStripMenuItem_Click")
            Dim help As frmHelp = main.MdiChildren.OfType(Of frmHelp)().First()
            Pump(500)
            Assert.Contains("PririBex Reference Guide", help.WebBrowser1.Document.Body.OuterText)
            Dim project As New frmProject2
            project.MdiParent = main
            project.Show()
            ' This button on the project screen must open a help window titled "Project File-Help"
            ' with its own page.
            Raise(project, "Button1_Click_1")
            help = main.MdiChildren.OfType(Of frmHelp)().First(Function(h) h.Text = "Project File-Help")
            Pump(500)
            Assert.Contains("Project File Explained", help.WebBrowser1.Document.Body.OuterText)
        Finally
            CloseChildren(main)
        End Try
    End Sub

    ''' <summary>
    ''' Loan Charges: a saved profile given another loan type (Loan Type button) keeps its key, so
    ''' Save writes it to that profile, not over the profile added last.
    ''' </summary>
    <Fact>
    Public Sub LoanChargesProfileGivenAnotherLoanTypeKeepsItsKey()
        Dim main As MDIParent1 = MainWindow()
        Dim code As String = Unique("7")
        ' C, with an interest account, is listed by the loan type picker.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary, account, interest) VALUES (@p0,@p1,@p1,1,1,0,NULL),(@p0,@p2,@p2,1,1,0,NULL),(@p0,@p3,@p3,1,1,0,1)", ProjectID, code & "A", code & "B", code & "C")
        Dim a As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code & "A")
        Dim b As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code & "B")
        Dim c As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code & "C")
        ' B's saved profile is stored before the screen opens, with the YEAR interest type and
        ' MONTH terms type.
        Exec("INSERT INTO loan_charges_type (loan_charges_type, idgl4, interest_type, terms_type) VALUES (@p0,@p1,'YEAR','MONTH')", code, b)
        Raise(main, "LoanChargesToolStripMenuItem1_Click")
        Dim f As frmLoanCharges = main.MdiChildren.OfType(Of frmLoanCharges)().First()
        Try
            For i As Integer = 1 To 100
                If CBool(Field(f, "loaded")) Then Exit For
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            Next
            ' A profile added under A, then the saved profile of B given loan type C.
            f.ComboBoxLoanType.SelectedValue = a
            ' The add under A makes a new profile, which is the last added when Save runs.
            f.ToolStripButtonAddLoanCharges_Type.PerformClick()
            f.ComboBoxLoanType.SelectedValue = b
            AnswerPicker(Of frmSelectLoanType)(code & "C")
            Raise(f, "ToolStripButtonLoanType_Click")
            Raise(f, "ButtonSave_Click")
            ' CONCAT of the two SUMs counts the rows for A and for C. "1 1" means A's new profile
            ' and B's profile, now under C, were both kept. A save written over the last-added
            ' profile would leave no row for A or none for C.
            Assert.Equal("1 1", CStr(Scalar("SELECT CONCAT(SUM(idgl4=@p0), ' ', SUM(idgl4=@p1)) FROM loan_charges_type WHERE idgl4 IN (@p0,@p1)", a, c)))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Project Management: a project whose delete the database refuses (a row of another table
    ''' refers to it) keeps its project_var row.
    ''' </summary>
    <Fact>
    Public Sub ProjectWhoseDeleteIsRefusedKeepsItsProjectVariables()
        Dim main As MDIParent1 = MainWindow()
        Exec("INSERT INTO project (project_name) VALUES (@p0)", Unique("REFUSED "))
        ' The new project's id is read by LAST_INSERT_ID right after its insert.
        Dim id As Object = Scalar("SELECT LAST_INSERT_ID()")
        Exec("INSERT INTO project_var (idproject) VALUES (@p0)", id)
        ' RootQuery makes a table whose foreign key points at project. The row inserted next
        ' refers to the new project, so the database refuses to delete it.
        RootQuery("CREATE TABLE pellebexdb.project_ref (idproject int(10) unsigned, FOREIGN KEY (idproject) REFERENCES pellebexdb.project (idproject))")
        RootQuery("INSERT INTO pellebexdb.project_ref VALUES (" & CStr(id) & ")")
        Try
            Raise(main, "ProjectsToolStripMenuItem_Click")
            Pump(500)
            Dim project As frmProject2 = main.MdiChildren.OfType(Of frmProject2)().First()
            ' The project's row is found by comparing ids as text, and its name cell is made
            ' current for the delete.
            project.DataGridView1.CurrentCell = project.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("idproject").Value) = CStr(id)).Cells("project_name")
            Raise(project, "ToolStripButtonDelete_Click")
            ' The project_var row must remain after the refused delete.
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM project_var WHERE idproject=@p0", id)))
        Finally
            CloseChildren(main)
            ' The referring table is dropped before the project is deleted, since its row would
            ' otherwise block that delete too.
            RootQuery("DROP TABLE pellebexdb.project_ref")
            Exec("DELETE FROM project_var WHERE idproject=@p0", id)
            Exec("DELETE FROM project WHERE idproject=@p0", id)
        End Try
    End Sub

    <Fact>
    Public Sub MenuOptionsStaysOpenWhenTheSaveOnCloseFails()
        ' Setup > Menu Options: a menu given the name of another, then the screen closed and the
        ' save accepted. The save fails, so the screen stays open with the edit.
        Dim main As MDIParent1 = MainWindow()
        Raise(main, "MenuOptionsToolStripMenuItem_Click")
        Dim f As frmMenuOptions = main.MdiChildren.OfType(Of frmMenuOptions)().First()
        Dim options As DataSet = Nothing
        Try
            Listed(f.DataGridViewAccount)
            options = CType(Field(f, "myDataSet"), DataSet)
            ' Row 1 takes row 0's menu name, so at least two menus must exist. The save on close
            ' is then expected to report "Duplicate".
            options.Tables(0).Rows(1)("menu_name") = options.Tables(0).Rows(0)("menu_name")
            Messages.Clear()
            f.Close()
            Assert.Contains("Duplicate", MessagesText())
            Assert.Contains(f, main.MdiChildren)
        Finally
            ' options is still Nothing if the test stopped before reading the DataSet, so the
            ' reject is skipped then.
            If options IsNot Nothing Then options.RejectChanges()
            If Not f.IsDisposed Then f.Close()
        End Try
    End Sub
    <Fact>
    Public Sub LoanSetupOpenedWithoutLoansShowsTheLoanAddedThen()
        ' Setup > Loan Setup in a project with no loan accounts yet: the loan added shows in the
        ' detail boxes (the fines rates are bound with them).
        Dim main As MDIParent1 = MainWindow()
        ' ProjectID is shared. It is switched to a new project with no loan accounts and set back
        ' in the Finally.
        Dim saved As String = ProjectID
        Exec("INSERT INTO project (project_name) VALUES (@p0)", Unique("NO LOANS "))
        ProjectID = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        Dim code As String = Unique("8")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary, account) VALUES (@p0,@p1,@p2,1,0,0)", ProjectID, code, "LOAN " & code)
        Raise(main, "LoanSetupToolStripMenuItem_Click")
        Dim f As frmLoanSetup = main.MdiChildren.OfType(Of frmLoanSetup)().First()
        Try
            Listed(f.DataGridViewLoan)
            ' No rows before the add shows the screen opened on a project without loans.
            Assert.Equal(0, f.DataGridViewLoan.Rows.Count)
            OnDialog(Of frmSelectGL_All)(Sub(d)
                                              Listed(d.DataGridView)
                                              d.TextBoxSearch.Text = code
                                              d.ButtonSelect.PerformClick()
                                          End Sub)
            f.ToolStripButtonAddLoan.PerformClick()
            ' The loan code box showing this code means the detail boxes follow the added loan.
            Assert.Equal(code, f.TextBoxLoanCode.Text)
        Finally
            f.Close()
            ProjectID = saved
        End Try
    End Sub
End Class
