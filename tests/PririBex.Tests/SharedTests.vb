''' <summary>
''' The shared modules that every area calls: user rights, menu options, the audit trail,
''' document numbers, the document adapters of ModuleCommands, the posting checks and the grids'
''' date and combo cells.
''' Each test makes its own rows (codes with a unique suffix).
''' </summary>
Public Class SharedTests

    ''' <summary>
    ''' The admin login passes an add check without any access row of its own. A new non-admin user
    ''' with one user_access row at add_right 0 is refused, then allowed once the flag is 1. It is
    ''' still refused for an access that has no row at all.
    ''' </summary>
    <Fact>
    Public Sub RightsFollowTheUsersAccessRows()
        ' gsUserID below is admin's id only because EnsureAdmin has logged admin in on the shared
        ' connection.
        EnsureAdmin()
        Assert.True(GetAddRight(gsUserID, "FILE-CLIENT"))
        Dim login As String = Unique("u")
        Exec("INSERT INTO users (user_login, user_name, admin) VALUES (@p0,@p0,0)", login)
        Dim idusers As Object = Scalar("SELECT idusers FROM users WHERE user_login=@p0", login)
        Dim idaccess As Object = Scalar("SELECT idaccess FROM access WHERE access='TRANSACTION-BILLING'")
        ' add_right starts at 0 so that the first check below has to fail.
        Exec("INSERT INTO user_access (idproject, idaccess, idusers, add_right) VALUES (@p0,@p1,@p2,0)", ProjectID, idaccess, idusers)
        ' gbAdminStatus is a global that the other tests run with as admin, so it is saved here
        ' and put back in Finally even when an assert fails.
        Dim wasAdmin As Boolean = gbAdminStatus
        Try
            ' With the session's admin flag off, the outcome of each check depends on the
            ' user_access row alone.
            gbAdminStatus = False
            Assert.False(GetAddRight(idusers.ToString, "TRANSACTION-BILLING"))
            ' The update filters only by idusers; this user has exactly one access row, so only
            ' TRANSACTION-BILLING changes.
            Exec("UPDATE user_access SET add_right=1 WHERE idusers=@p0", idusers)
            Assert.True(GetAddRight(idusers.ToString, "TRANSACTION-BILLING"))
            ' No user_access row exists for FILE-CLIENT, and a missing row reads as no right.
            Assert.False(GetAddRight(idusers.ToString, "FILE-CLIENT"))
        Finally
            gbAdminStatus = wasAdmin
        End Try
    End Sub

    ''' <summary>
    ''' A menu_options row counts as on only when its accessibility is 1. A name with no row at all
    ''' reads as off rather than failing.
    ''' </summary>
    <Fact>
    Public Sub MenuOptionsShowOnlyWhatIsSwitchedOn()
        EnsureAdmin()
        Dim name As String = Unique("Option ")
        Exec("INSERT INTO menu_options (menu_name, description, accessibility) VALUES (@p0,'test',0)", name)
        ' The row exists but has accessibility 0, so it must read as off.
        Assert.False(Check_MenuOptions(name))
        Exec("UPDATE menu_options SET accessibility=1 WHERE menu_name=@p0", name)
        Assert.True(Check_MenuOptions(name))
        Assert.False(Check_MenuOptions(Unique("Missing ")))
    End Sub

    ''' <summary>
    ''' The stored audit row is found again by its unique description and must carry the logged-in
    ''' user's id.
    ''' </summary>
    <Fact>
    Public Sub AuditTrailRecordsWhoDidWhat()
        EnsureAdmin()
        Dim text As String = Unique("REF ")
        Assert.True(Add_Audit_Trail("TEST", "CLIENT", text))
        ' ToString is needed because Scalar returns the driver's numeric value while gsUserID is a
        ' string.
        Assert.Equal(gsUserID, Scalar("SELECT idusers FROM audit_trail WHERE description=@p0", text).ToString)
    End Sub

    ''' <summary>
    ''' A doc_num row with used 0 is handed out, flagged used, and no longer offered; DocumentUnUsed
    ''' and DocumentUsed then flip that flag.
    ''' </summary>
    <Fact>
    Public Sub DocumentNumbersAreTakenUsedAndGivenBack()
        EnsureAdmin()
        Dim num As String = Unique("A")
        ' The type code is "T" plus the last four characters of the unique text; for example
        ' "A12345678" gives "T5678". The full text goes into the description, so the lookup below
        ' finds this one row.
        Exec("INSERT INTO doc_type (doc_type, description) VALUES (@p0,@p1)", "T" & Right(num, 4), "TEST " & num)
        Dim idtype As Object = Scalar("SELECT iddoc_type FROM doc_type WHERE description=@p0", "TEST " & num)
        Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used) VALUES (@p0,@p1,@p2,0)", ProjectID, idtype, num)
        ' The number comes back in an ACCOUNT_REGISTER_ITEMS. Its idaccount_register holds the
        ' iddoc_num taken, which is how the following queries read it.
        Dim doc As ACCOUNT_REGISTER_ITEMS = GetAvailableAccountDoc(idtype.ToString)
        Assert.Equal(num, doc.doc_num)
        Assert.True(CBool(Scalar("SELECT used FROM doc_num WHERE iddoc_num=@p0", doc.idaccount_register)))
        ' Once the only number of this type is used, a second call returns an item whose id is
        ' Nothing instead of throwing.
        Assert.Null(GetAvailableAccountDoc(idtype.ToString).idaccount_register)
        DocumentUnUsed(doc.idaccount_register)
        Assert.False(CBool(Scalar("SELECT used FROM doc_num WHERE iddoc_num=@p0", doc.idaccount_register)))
        DocumentUsed(doc.idaccount_register)
        Assert.True(CBool(Scalar("SELECT used FROM doc_num WHERE iddoc_num=@p0", doc.idaccount_register)))
    End Sub

    ''' <summary>
    ''' This builds a client account in account_register, a posted tran header, and one trandet line
    ''' written through the shared adapters and linked by TrandetAccountAdd. Read back, the line
    ''' must show the account and the client code, and its credit of 100 must be the balance.
    ''' </summary>
    <Fact>
    Public Sub DocumentLinesKeepTheirAccountThroughTheSharedAdapters()
        EnsureAdmin()
        Dim code As String = Unique("S")
        Exec("INSERT INTO client (idproject, client_code, account_name) VALUES (@p0,@p1,@p1)", ProjectID, code)
        Dim idclient As Object = Scalar("SELECT idclient FROM client WHERE client_code=@p0", code)
        ' With debit 0 on this gl4, a credit of 100 must come out as a balance of +100.
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, account, subsidiary) VALUES (@p0,@p1,'SAVINGS',0,1,1)", ProjectID, code)
        Dim idgl4 As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        Exec("INSERT INTO account_register (idproject, idgl4, idclient, posted, closed) VALUES (@p0,@p1,@p2,1,0)", ProjectID, idgl4, idclient)
        ' The register row is looked up by client and gl4 ids; a non-null id shows that the
        ' posted, open row was found.
        Dim ar As ACCOUNT_REGISTER_ITEMS = Get_AccountRegister(idclient.ToString, idgl4.ToString)
        Assert.NotNull(ar.idaccount_register)

        Dim aTran = CreateAdapterCommands_Tran()
        Dim dsTran As New DataSet
        ' The adapter's select needs all three parameters before Fill. Fill gives the table its
        ' columns, and the header row added next is written by Update.
        aTran.SelectCommand.Parameters("@idproject").Value = ProjectID
        aTran.SelectCommand.Parameters("@iddoc_type").Value = 1
        aTran.SelectCommand.Parameters("@iddoc_num").Value = DBNull.Value
        aTran.Fill(dsTran, "tran")
        Dim r As DataRow = dsTran.Tables(0).NewRow()
        r("idproject") = ProjectID : r("iddoc_type") = 1 : r("doc_date") = Today : r("posted") = True
        dsTran.Tables(0).Rows.Add(r)
        aTran.Update(dsTran.Tables(0))
        ' GetLastID is read straight after the insert, with no other insert in between, so it is
        ' the new tran's id.
        Dim idtran As String = GetLastID()

        Dim aDet = CreateAdapterCommands_TranDet()
        Dim dsDet As New DataSet
        aDet.SelectCommand.Parameters("@idtran").Value = idtran
        aDet.Fill(dsDet, "trandet")
        Dim d As DataRow = dsDet.Tables(0).NewRow()
        d("idtran") = idtran : d("idgl4") = idgl4 : d("idclient") = idclient : d("debit") = 0 : d("credit") = 100
        dsDet.Tables(0).Rows.Add(d)
        aDet.Update(dsDet.Tables(0))
        ' This GetLastID, taken right after aDet.Update, is the new trandet id that gets linked to
        ' the account.
        TrandetAccountAdd(GetLastID(), ar.idaccount_register)

        ' Clearing and refilling reads the line back through the adapter's select, so the asserts
        ' see what the database holds, including the joined client_code.
        dsDet.Tables.Clear()
        aDet.Fill(dsDet, "trandet")
        Assert.Equal(ar.idaccount_register, dsDet.Tables(0).Rows(0)("idaccount_register").ToString)
        Assert.Equal(code, dsDet.Tables(0).Rows(0)("client_code").ToString)
        Assert.Equal(100.0, Get_Client_Account_Balance(ar.idaccount_register))

        ' A withdrawal above the balance is refused before posting; within it, it passes.
        dsDet.Tables(0).Rows(0)("debit") = 150 : dsDet.Tables(0).Rows(0)("credit") = 0
        ' A debit of 150 against the balance of 100 would leave -50, so the check returns False. A
        ' debit of 50 leaves 50, so it returns True. The changed values live only in the DataSet
        ' and are never saved.
        Assert.False(CheckNegativeBalance(dsDet))
        dsDet.Tables(0).Rows(0)("debit") = 50
        Assert.True(CheckNegativeBalance(dsDet))
    End Sub

    ''' <summary>
    ''' The loan must stay open after a debit of 100 and a credit of 60, which leave 40 owing. After
    ''' a further credit of 40 brings the lines to zero, LoanAppClosing must close it.
    ''' </summary>
    <Fact>
    Public Sub PaidLoanIsClosedAfterPosting()
        EnsureAdmin()
        Dim code As String = Unique("L")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary) VALUES (@p0,@p1,'LOANS',1,1)", ProjectID, code)
        Dim idgl4 As Object = Scalar("SELECT idgl4 FROM gl4 WHERE gl4_code=@p0", code)
        Exec("INSERT INTO loan (idproject, idgl4, posted, released, closed) VALUES (@p0,@p1,1,1,0)", ProjectID, idgl4)
        ' MAX(idloan) is the row just inserted only because tests run one at a time, a rule set by
        ' the assembly's CollectionBehavior attribute.
        Dim idloan As Object = Scalar("SELECT MAX(idloan) FROM loan")
        Dim ds As New DataSet
        ' LoanAppClosing is given only a trandet table with an idloan column, with one row per
        ' loan to examine.
        ds.Tables.Add("trandet").Columns.Add("idloan")
        For Each amount As Object() In {New Object() {100, 0}, New Object() {0, 60}}
            Exec("INSERT INTO tran (idproject, iddoc_type, doc_date, posted, cancelled) VALUES (@p0,1,CURDATE(),1,0)", ProjectID)
            ' Each line is put under the newest tran header through the MAX(idtran) subquery, and
            ' then linked to the loan.
            Exec("INSERT INTO trandet (idtran, idgl4, debit, credit) VALUES ((SELECT MAX(idtran) FROM tran),@p0,@p1,@p2)", idgl4, amount(0), amount(1))
            TrandetLoanAdd(Scalar("SELECT MAX(idtrandet) FROM trandet").ToString, idloan.ToString)
        Next
        ds.Tables(0).Rows.Add(idloan)
        LoanAppClosing(ds)
        Assert.False(CBool(Scalar("SELECT closed FROM loan WHERE idloan=@p0", idloan)))
        ' The third line joins the last header, so the loan's lines now net 100 - 60 - 40 = 0.
        Exec("INSERT INTO trandet (idtran, idgl4, debit, credit) VALUES ((SELECT MAX(idtran) FROM tran),@p0,0,40)", idgl4)
        TrandetLoanAdd(Scalar("SELECT MAX(idtrandet) FROM trandet").ToString, idloan.ToString)
        LoanAppClosing(ds)
        Assert.True(CBool(Scalar("SELECT closed FROM loan WHERE idloan=@p0", idloan)))
    End Sub

    ''' <summary>
    ''' With allow_future_date False, a date three days after the system date is brought back to the
    ''' system date; with True it is kept. If(saved, "False") covers a variable that was never set,
    ''' and Get_SystemDate reloads the date for the tests that follow.
    ''' </summary>
    <Fact>
    Public Sub DocumentDateStaysOnTheSystemDateUnlessAllowed()
        EnsureAdmin()
        Dim saved As String = GetVariableValues("allow_future_date")
        Try
            SetVariableValues("system_date", Format(Today, "yyyy-MM-dd"))
            SetVariableValues("allow_future_date", "False")
            Assert.Equal(Today, DateValidation(Today.AddDays(3)))
            SetVariableValues("allow_future_date", "True")
            Assert.Equal(Today.AddDays(3), DateValidation(Today.AddDays(3)))
        Finally
            SetVariableValues("allow_future_date", If(saved, "False"))
            Get_SystemDate()
        End Try
    End Sub

    <Fact>
    Public Sub PickerHandsBackTheRowClickedAfterTyping()
        ' Setup > Debit Account Setup > Add Account (Select GL): the last row clicked, a search typed, then a row of the shorter list clicked.
        Dim main As MDIParent1 = MainWindow()
        ' Two GL rows share the unique prefix and the third is given a "5…" code, so typing the
        ' prefix leaves only PICK A and PICK B.
        Dim code As String = Unique("6")
        Exec("INSERT INTO gl4 (idproject, gl4_code, gl4_name, debit, subsidiary) VALUES (@p0,@p1,'PICK A',1,0),(@p0,@p2,'PICK B',1,0),(@p0,@p3,'PICK C',1,0)", ProjectID, code & "1", code & "2", Unique("5"))
        ' Raise calls the menu's private Click handler directly, as the menu item would.
        Raise(main, "DebitAccountSetupToolStripMenuItem_Click")
        Dim f As frmDebitAccountSetup = main.MdiChildren.OfType(Of frmDebitAccountSetup)().First()
        Try
            ' The answer is registered before Add Account is clicked; the watcher runs it on the
            ' dialog's own thread once its grid is listed.
            OnDialog(Of frmSelectGL_All_Debit)(Sub(d)
                                                   Dim grid As DataGridView = PickerList(d)
                                                   ' The last row is made current first, so an old
                                                   ' selection that outlived the search would show up
                                                   ' as the wrong account.
                                                   grid.CurrentCell = grid.Rows(grid.Rows.Count - 1).Cells(0)
                                                   ' AppendText one character at a time raises
                                                   ' TextChanged for each character, as a user's
                                                   ' keystrokes do.
                                                   For Each c As Char In code
                                                       d.TextBoxSearch.AppendText(c)
                                                   Next
                                                   grid.CurrentCell = grid.Rows(0).Cells(0)
                                                   d.ButtonSelect.PerformClick()
                                               End Sub)
            f.ToolStripButtonAddAccount.PerformClick()
            ' The row was inserted with subsidiary 0, and the assert expects row 0 of the filtered
            ' list to be code & "1". MessagesText becomes the failure text, so any message box is
            ' shown.
            Assert.True(CBool(Scalar("SELECT subsidiary FROM gl4 WHERE gl4_code=@p0", code & "1")), MessagesText())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DateCellTakesTheDateSetInItsPicker()
        ' Events > Events Record: a new event's date set in the grid's date cell is saved.
        Dim main As MDIParent1 = MainWindow()
        main.EventsRecordToolStripMenuItem.PerformClick()
        ' Pump lets the screen list its grid before the Single lookup and the clicks.
        Pump(600)
        ' Single fails if an earlier Events Record screen is still open, which is why Finally
        ' closes every child.
        Dim f As frmEventsRecord = main.MdiChildren.OfType(Of frmEventsRecord)().Single()
        Try
            Dim title As String = Unique("DATED ")
            f.ButtonAdd.PerformClick()
            Dim grid As DataGridView = f.DataGridView1
            grid.CurrentRow.Cells("events_desc").Value = title
            grid.CurrentCell = grid.CurrentRow.Cells("events_date")
            ' BeginEdit on the date cell creates the grid's DateTimePicker editing control, and
            ' EndEdit commits its Value back into the cell.
            grid.BeginEdit(True)
            CType(grid.EditingControl, DateTimePicker).Value = New Date(2031, 5, 17)
            grid.EndEdit()
            f.ButtonSave.PerformClick()
            Assert.Equal(New Date(2031, 5, 17), CDate(Scalar("SELECT events_date FROM events WHERE events_desc=@p0", title)))
        Finally
            CloseChildren(main)
        End Try
    End Sub

    <Fact>
    Public Sub ComboCellShowsTheNameOfItsId()
        ' Consolidated Setup: a title's Level shows the level's name, and a level chosen there is saved.
        Dim main As MDIParent1 = MainWindow()
        Dim title As String = Unique("TITLE ")
        ' The title is inserted with level id 1, so the combo cell must show that level's name
        ' rather than the number.
        Exec("INSERT INTO consolidated (idconsolidated_level1, consolidated_title, title_order) VALUES (1,@p0,99)", title)
        main.ConsolidatedSetupToolStripMenuItem.PerformClick()
        Pump(600)
        Dim f As frmConsolidatedSetup = main.MdiChildren.OfType(Of frmConsolidatedSetup)().Single()
        Try
            Dim grid As DataGridView = f.DataGridViewTitle
            Dim row As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("consolidated_title").Value) = title)
            Assert.Equal("ASSETS", row.Cells("idconsolidated_level1").FormattedValue)
            grid.CurrentCell = row.Cells("idconsolidated_level1")
            grid.BeginEdit(True)
            ' The assert below expects the combo's second item to carry level id 2.
            CType(grid.EditingControl, ComboBox).SelectedIndex = 1
            grid.EndEdit()
            f.ButtonSave.PerformClick()
            ' CLng is needed because the driver's integer type for the column need not be Long.
            Assert.Equal(2L, CLng(Scalar("SELECT idconsolidated_level1 FROM consolidated WHERE consolidated_title=@p0", title)))
        Finally
            CloseChildren(main)
        End Try
    End Sub

End Class
