''' <summary>
''' Collections, billing and the account register (menu Transaction): the screens as MDIParent1
''' opens them, driven through their own buttons and dialogs. Each test makes its own client,
''' accounts and document numbers (codes with a unique suffix) in the database the program made.
''' </summary>
Public Class CollectionsTests

    ''' <summary>Unused document numbers of a document type; returns the first one's id.</summary>
    Private Shared Function NewDocNumbers(ByVal doc_type As String, ByVal count As Integer) As String
        ' Inserts count rows that all share one stem from Unique("7") and differ by a two-digit
        ' suffix, all unused and not cancelled; with count 2 the numbers are the stem plus "01"
        ' and the stem plus "02". Only the first row's iddoc_num is returned, so a caller that
        ' needs the number itself reads doc_num back by that id.
        Dim iddoc_type As String = GetDocTypeID(doc_type)
        Dim first As String = Nothing
        Dim stem As String = Unique("7")
        For i As Integer = 1 To count
            Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used, cancelled) VALUES (@p0,@p1,@p2,0,0)", ProjectID, iddoc_type, stem & i.ToString("00"))
            ' LAST_INSERT_ID is read right after the first insert only, because read later it
            ' would give the last row's id; it relies on the read running on the same MySQL
            ' connection as the insert.
            If first Is Nothing Then first = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        Next
        Return first
    End Function

    ''' <summary>
    ''' Makes a new general-ledger account with a unique code and idgl3 0, whose name ends with that
    ''' code so a search by the code finds it. Returns the new idgl4 as a string, which callers
    ''' splice straight into DataTable.Select filters and SQL.
    ''' </summary>
    Private Shared Function NewGL(ByVal name As String) As String
        Dim code As String = Unique("C")
        Exec("INSERT INTO gl4 (idproject, idgl3, gl4_code, gl4_name) VALUES (@p0,0,@p1,@p2)", ProjectID, code, name & " " & code)
        Return CStr(Scalar("SELECT LAST_INSERT_ID()"))
    End Function

    Private Class Member
        ''' <summary>
        ''' The ids are kept as strings because they come out of Scalar through CStr and are
        ''' concatenated into filters such as "idgl4=" &amp; account_gl.
        ''' </summary>
        Public code, idclient, idloan, loan_gl, idaccount, account_gl, coh_gl As String
    End Class

    ''' <summary>A client with a released loan (balance 1,000.00, amortization 100.00) and a posted
    ''' savings account; the cash-on-hand account set for the project. Returns the ids.</summary>
    Private Shared Function NewMember() As Member
        ' The loan row holds loan_amount 1000 with principal and amortization 100, and is posted
        ' and released. The separate release transaction's 1,000.00 debit to the loan account is
        ' what the balance checks start from. Each member gets its own three GL accounts, so sums
        ' taken per account are not mixed with other tests' postings.
        Dim m As New Member
        m.code = Unique("M")
        Exec("INSERT INTO client (idproject, client_code, account_name, closed) VALUES (@p0,@p1,@p2,0)", ProjectID, m.code, "MEMBER " & m.code)
        m.idclient = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        m.loan_gl = NewGL("LOANS RECEIVABLE")
        m.account_gl = NewGL("SAVINGS DEPOSIT")
        m.coh_gl = NewGL("CASH ON HAND")
        ' This is an upsert: when the project's row already exists only cash_on_hand changes, so
        ' the member made most recently decides the project's cash-on-hand account.
        Exec("INSERT INTO project_var (idproject, cash_on_hand) VALUES (@p0,@p1) ON DUPLICATE KEY UPDATE cash_on_hand=@p1", ProjectID, m.coh_gl)
        ' NewDocNumbers runs while the argument list is evaluated, before the loan insert, so its
        ' own LAST_INSERT_ID reads come first and the read on the next line still gives the loan's
        ' id.
        Exec("INSERT INTO loan (idproject, iddoc_num, idclient, idgl4, loan_amount, principal, interest, service_fee, amortization, interest_rate, date_granted, doc_date, posted, released, cancelled, closed, diminishing) " &
             "VALUES (@p0,@p1,@p2,@p3,1000,100,0,0,100,0,CURDATE(),CURDATE(),1,1,0,0,0)", ProjectID, NewDocNumbers("LOAN APPLICATION", 1), m.idclient, m.loan_gl)
        m.idloan = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        ' The release: a posted document that debits the loan account 1,000.00.
        Exec("INSERT INTO tran (idproject, iddoc_type, doc_date, posted, cancelled) VALUES (@p0,0,CURDATE(),1,0)", ProjectID)
        ' LAST_INSERT_ID() here is the tran row just inserted, and in the next statement it is
        ' this trandet row. These three inserts must therefore stay in this order, with nothing
        ' else inserted between them.
        Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES (LAST_INSERT_ID(),@p0,@p1,1000,0)", m.loan_gl, m.idclient)
        Exec("INSERT INTO trandet_loan (idtrandet, idloan) VALUES (LAST_INSERT_ID(),@p0)", m.idloan)
        ' NewDocNumbers is evaluated before this insert, so LAST_INSERT_ID on the next line is the
        ' account_register row's id. The sched_payment of 50 is the account's scheduled amount.
        Exec("INSERT INTO account_register (idproject, iddoc_num, idclient, idgl4, sched_payment, posted, closed) VALUES (@p0,@p1,@p2,@p3,50,1,0)",
             ProjectID, NewDocNumbers("ACCOUNT REGISTER", 1), m.idclient, m.account_gl)
        m.idaccount = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        Return m
    End Function

    ''' <summary>
    ''' Types the search text, calls the dialog's private method named by fill, and then presses the
    ''' button field named by button.
    ''' </summary>
    Private Shared Sub SearchAndSelect(ByVal dialog As Form, ByVal search As String, ByVal fill As String, ByVal button As String)
        CType(Field(dialog, "TextBoxSearch"), TextBox).Text = search
        CallPrivate(dialog, fill)
        CType(Field(dialog, button), Button).PerformClick()
    End Sub

    ''' <summary>Cash Collection as the menu opens it (the menu options' default: Cash Collection - 3)
    ''' with a new OR from the given starting number, collector set.</summary>
    Private Shared Function NewCollection(ByVal main As MDIParent1) As frmTranCashCollection3
        ' The one-argument form uses the default menu handler, the plain Cash Collection item, and
        ' expects Cash Collection - 3.
        Return NewCollection(Of frmTranCashCollection3)(main)
    End Function

    ''' <summary>
    ''' item names the MDI parent's menu handler to raise. MdiChildren.First throws when that menu
    ''' did not open a T, which fails the test at this point. The unused-number picker is answered
    ''' with Select after the Later delay.
    ''' </summary>
    Private Shared Function NewCollection(Of T As Form)(ByVal main As MDIParent1, Optional ByVal item As String = "CashCollectionToolStripMenuItem_Click") As T
        EnsureSystemDate()
        Raise(main, item)
        ' DoEvents lets the new child form finish opening before it is looked up among the MDI
        ' children.
        Application.DoEvents()
        Dim f As T = main.MdiChildren.OfType(Of T)().First()
        Exec("INSERT INTO collector (surname, firstname, closed) VALUES ('COLLECTOR',@p0,0)", Unique("C"))
        ' The new collector's id is written straight into the form's CollectorID field, so no
        ' collector picker is needed.
        SetField(f, "CollectorID", CInt(Scalar("SELECT LAST_INSERT_ID()")))
        Dim iddoc_num As String = NewDocNumbers("CASH COLLECTION", 2)
        ' The starting number is set both as text and as its id in StartingNumber_iddoc_num, so
        ' the two refer to the same doc_num row.
        CType(Field(f, "TextBoxStartingNumber"), TextBox).Text = CStr(Scalar("SELECT doc_num FROM doc_num WHERE iddoc_num=@p0", iddoc_num))
        SetField(f, "StartingNumber_iddoc_num", iddoc_num)
        OnDialog(Of frmSelectDocumentUnused)(Sub(d) Later(Sub() d.ButtonSelect.PerformClick()))
        ' Add creates the collection's transaction; DoEvents lets the work it queued run before
        ' the form is handed back.
        Raise(f, "btnAdd_Click")
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>The screen that the Cash Collection item opens under the two menu options, or Cash
    ''' Collection - With Reprint (reprint 1).</summary>
    Private Shared Function CollectionScreen(ByVal main As MDIParent1, ByVal collection_3 As Integer, ByVal collection_2 As Integer, ByVal reprint As Integer) As Form
        ' accessibility is 1 or 0 for each option, and the branches below expect the screen those
        ' options select. reprint 1 always goes through the With Reprint item; otherwise Cash
        ' Collection - 3 comes before - 2, and with both at 0 the first Cash Collection form is
        ' expected. For example, (0, 1, 0) expects frmTranCashCollection2.
        Exec("UPDATE menu_options SET accessibility=@p0 WHERE menu_name='Cash Collection - 3'", collection_3)
        Exec("UPDATE menu_options SET accessibility=@p0 WHERE menu_name='Cash Collection - 2'", collection_2)
        Dim f As Form
        If reprint = 1 Then
            f = NewCollection(Of frmTranCashCollectionReprint)(main, "CashCollectionWithReprintToolStripMenuItem_Click")
        ElseIf collection_3 = 1 Then
            f = NewCollection(Of frmTranCashCollection3)(main)
        ElseIf collection_2 = 1 Then
            f = NewCollection(Of frmTranCashCollection2)(main)
        Else
            f = NewCollection(Of frmTranCashCollection)(main)
        End If
        ' Both options are set back to 1, so later tests opening Cash Collection get Cash
        ' Collection - 3 again.
        Exec("UPDATE menu_options SET accessibility=1 WHERE menu_name IN ('Cash Collection - 3','Cash Collection - 2')")
        Return f
    End Function

    Private Shared Function Lines(ByVal f As Form) As DataTable
        ' Table 0 of the form's detail data set: the tests find lines in it by idgl4 and read back
        ' the idtrandet values the saves wrote.
        Return CType(Field(f, "myDataSetTranDet"), DataSet).Tables(0)
    End Function

    ''' <summary>The user clicks the grid's last line (Mono's grid does not follow its binding's position).</summary>
    Private Shared Sub ClickLastLine(ByVal grid As DataGridView)
        ' The first visible cell is used because DataGridView refuses a hidden cell as
        ' CurrentCell. On an empty grid RowCount - 1 is -1, and the row lookup fails with an
        ' out-of-range error.
        grid.CurrentCell = grid.Rows(grid.RowCount - 1).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
        ' The failure message carries the row count, whether the grid's handle exists, and the
        ' messages shown so far, to tell why no row became current.
        Assert.True(grid.CurrentRow IsNot Nothing, "rows " & grid.RowCount & " handle " & grid.IsHandleCreated & " " & MessagesText())
    End Sub

    ''' <summary>
    ''' The order matters: the loan is picked on the last line, then a new line is added and made
    ''' current, and the account is picked on that line. Both pickers are searched by the member's
    ''' code. Afterwards exactly one line must hold each GL. Only the account line's credit is set,
    ''' to account_payment; the loan line keeps the amount the screen gave it, which the callers'
    ''' totals count as 100.00.
    ''' </summary>
    Private Shared Sub PayLoanAndAccount(ByVal f As Form, ByVal m As Member, ByVal account_payment As Decimal)
        Dim grid As DataGridView = CType(Field(f, "dgvTranDet"), DataGridView)
        OnDialog(Of frmSelectLoanPostedRelease)(Sub(d) Later(Sub() SearchAndSelect(d, m.code, "FillData_Loan", "ButtonSelectLoan")))
        ClickLastLine(grid)
        Raise(f, "ToolStripButtonLoan_Click")
        Raise(f, "ToolStripButtonAddTranDet_Click")
        ClickLastLine(grid)
        OnDialog(Of frmSelectAccountRegister)(Sub(d) Later(Sub() SearchAndSelect(d, m.code, "FillData", "ButtonSelect")))
        Raise(f, "ToolStripButtonAccount_Click")
        Dim found As DataRow() = Lines(f).Select("idgl4=" & m.account_gl)
        Assert.True(found.Length = 1 AndAlso Lines(f).Select("idgl4=" & m.loan_gl).Length = 1, MessagesText())
        ' The value is written to the DataRow, not typed into a grid cell, so it is stored only
        ' when the test later saves or posts.
        found(0)("credit") = account_payment
    End Sub

    ''' <summary>
    ''' (1,1) opens Cash Collection - 3, (0,1) opens Cash Collection - 2, and (0,0) opens the first
    ''' Cash Collection form.
    ''' </summary>
    <Theory>
    <InlineData(1, 1)>
    <InlineData(0, 1)>
    <InlineData(0, 0)>
    Public Sub CashCollectionPaysALoanAndAnAccountAndPostsTheCash(ByVal collection_3 As Integer, ByVal collection_2 As Integer)
        Dim main As MDIParent1 = MainWindow()
        Dim m As Member = NewMember()
        ' The menu options choose Cash Collection - 3, - 2, or the first one.
        Dim f As Form = CollectionScreen(main, collection_3, collection_2, 0)
        Try
            ' Add has already created the transaction, so IDTran must be positive before any line
            ' is paid.
            Dim idtran As Integer = CInt(Field(f, "IDTran"))
            Assert.True(idtran > 0, MessagesText())
            ' The OR's number is marked used (DocumentUsed; the first version only keeps it off the
            ' unused list, which leaves out the numbers a document holds).
            If Not TypeOf f Is frmTranCashCollection Then Assert.True(CBool(Scalar("SELECT used FROM doc_num d JOIN tran t ON t.iddoc_num=d.iddoc_num WHERE t.idtran=@p0", idtran)), "idtran " & idtran)
            ' The account is paid 50, so together with the loan's 100 the expected collection is
            ' 150.
            PayLoanAndAccount(f, m, 50)
            ' Cash on hand, not another cash account (Cash Collection - 2 starts with Select Other Cash ticked).
            CType(Field(f, "CheckBoxSelectOtherCash"), CheckBox).Checked = False
            ' Each saved line carries the id the database gave it (GetLastID).
            For Each r As DataRow In Lines(f).Select("idgl4 IS NOT NULL")
                ' Each line's idtrandet must match a trandet row of this tran; a line holding
                ' another line's id would count 0 here.
                Assert.Equal(CInt(Scalar("SELECT COUNT(*) FROM trandet WHERE idtrandet=@p0 AND idtran=@p1", r("idtrandet"), idtran)), 1)
            Next
            ' The loan line is already stored with its trandet_loan link before posting.
            Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM trandet_loan tl JOIN trandet td USING (idtrandet) WHERE td.idtran=@p0 AND tl.idloan=@p1", idtran, m.idloan)))
            ' Yes answers the post's confirmations, and clearing Messages leaves only what this
            ' post shows for the failure text.
            MessageAnswer = DialogResult.Yes
            Messages.Clear()
            ' The screen posts on F5, handled by its KeyDown handler.
            Raise(f, "frmTranCashCollection_KeyDown", New KeyEventArgs(Keys.F5))
            Assert.True(CBool(Scalar("SELECT posted FROM tran WHERE idtran=@p0", idtran)), MessagesText())
            ' Cash on hand takes the whole collection; the loan and the account take their parts.
            Assert.Equal(150D, CDec(Scalar("SELECT SUM(debit) FROM trandet WHERE idtran=@p0 AND idgl4=@p1", idtran, m.coh_gl)))
            ' Date.MaxValue.Date takes every posting into account: the 1,000.00 released less the
            ' 100.00 paid gives 900. The account, empty before, holds the 50.00 credited.
            Assert.Equal(900.0, Get_ClientLoanBalance_Principal(m.idloan, m.loan_gl, Date.MaxValue.Date))
            Assert.Equal(50.0, Get_Client_Account_Balance(m.idaccount))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Two wrong entries are tried one after the other on the same unposted Cash Collection - 3
    ''' screen, and each must be refused with its own message.
    ''' </summary>
    <Fact>
    Public Sub CashCollectionRefusesAnOverpaidLoanAndANetWithNoCash()
        Dim main As MDIParent1 = MainWindow()
        Dim m As Member = NewMember()
        ' The account holds 500.00 (a posted deposit), so a debit to it is not itself refused.
        Exec("INSERT INTO tran (idproject, iddoc_type, doc_date, posted, cancelled) VALUES (@p0,0,CURDATE(),1,0)", ProjectID)
        ' A 500.00 credit to the savings account, linked through trandet_account, becomes its only
        ' balance.
        Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES (LAST_INSERT_ID(),@p0,@p1,0,500)", m.account_gl, m.idclient)
        Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES (LAST_INSERT_ID(),@p0)", m.idaccount)
        Dim f As frmTranCashCollection3 = NewCollection(main)
        Try
            Dim idtran As Integer = CInt(Field(f, "IDTran"))
            ' With an account payment of 0, the account line is there but carries nothing until
            ' its debit is set below.
            PayLoanAndAccount(f, m, 0)
            Dim loan_line As DataRow = Lines(f).Select("idgl4=" & m.loan_gl)(0)
            Dim account_line As DataRow = Lines(f).Select("idgl4=" & m.account_gl)(0)
            ' Every confirmation is answered Yes, so the refusals come from the balance and cash
            ' checks, not from a No.
            MessageAnswer = DialogResult.Yes
            ' Balances are checked once the project has left its initial (setup) mode.
            gbInitial_Mode = False
            ' More than the loan's balance: the loan would go negative.
            loan_line("credit") = 1500
            ' First try: a loan credit of 1,500.00 against the loan's 1,000.00 balance would leave
            ' -500.00.
            Messages.Clear()
            Raise(f, "frmTranCashCollection_KeyDown", New KeyEventArgs(Keys.F5))
            Assert.Contains("Negative balance on loan", MessagesText())
            ' The payment taken back out of the account: nothing is left for cash on hand.
            loan_line("credit") = 100
            ' Second try: the loan takes 100.00 and the account gives back 100.00, so the cash
            ' collected is 100 - 100 = 0. Posting must be refused, with no cash-on-hand line
            ' written.
            account_line("debit") = 100
            Messages.Clear()
            Raise(f, "frmTranCashCollection_KeyDown", New KeyEventArgs(Keys.F5))
            Assert.Contains("No cash payments. Not posted.", MessagesText())
            Assert.False(CBool(Scalar("SELECT posted FROM tran WHERE idtran=@p0", idtran)))
            Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM trandet WHERE idtran=@p0 AND idgl4=@p1", idtran, m.coh_gl)))
        Finally
            ' The project's initial mode is read back from the database, so the global holds the
            ' stored value again whether or not the asserts passed.
            gbInitial_Mode = Get_Initial_Mode(ProjectID)
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CheckPaymentTakesANewBankAndBranchAndTheAmount()
        ' A check is added to the collection, and its bank and branch are each added new in their
        ' pickers rather than chosen from existing rows.
        Dim main As MDIParent1 = MainWindow()
        Dim m As Member = NewMember()
        Dim f As frmTranCashCollection3 = NewCollection(main)
        Try
            PayLoanAndAccount(f, m, 50)
            Raise(f, "ToolStripButtonAddCheck_Click")
            ' In each picker: Add, the new row's name, Save, Select.
            For Each picker As Type In {GetType(frmSelectBank), GetType(frmSelectBankBranch)}
                ' The name joins the member code and the picker's type name, so each run adds a
                ' bank and a branch with names no earlier run used.
                Dim name As String = m.code & picker.Name
                ' Runs inside the picker after the Later delay: Add, type the name into the
                ' current binding row (bankname for banks, branch for branches), Save, then
                ' Select.
                Dim add As Action(Of Form) = Sub(d) Later(Sub()
                                                              CType(Field(d, "ToolStripButtonAddNewBank"), ToolStripButton).PerformClick()
                                                              CType(CType(Field(d, "myBindingSource"), BindingSource).Current, DataRowView)(If(picker Is GetType(frmSelectBank), "bankname", "branch")) = name
                                                              CType(Field(d, "ButtonSave"), Button).PerformClick()
                                                              CType(Field(d, "ButtonSelect"), Button).PerformClick()
                                                          End Sub)
                ' OnDialog needs the picker type as a type argument, so each type gets its own
                ' call with the same action.
                If picker Is GetType(frmSelectBank) Then OnDialog(Of frmSelectBank)(add) Else OnDialog(Of frmSelectBankBranch)(add)
                Raise(f, If(picker Is GetType(frmSelectBank), "ToolStripButtonBankCheck_Click", "ToolStripButtonBankBranchCheck_Click"))
                ' The check line's cell must now hold the name just added.
                Assert.True(name.Equals(f.dgvCheck.CurrentRow.Cells(If(picker Is GetType(frmSelectBank), "bankname", "branch")).Value), MessagesText())
            Next
            ' The check amount is the whole collection: 100.00 for the loan plus 50.00 for the
            ' account.
            Assert.Equal(150D, CDec(f.dgvCheck.CurrentRow.Cells("check_amount").Value))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>Acts on a dialog once it has finished opening (its own Shown/VisibleChanged work done).</summary>
    Private Shared Sub Later(ByVal act As Action)
        ' A WinForms timer ticks on the UI thread, so it still fires while a modal dialog runs its
        ' own message loop. Stopping and disposing it before act makes act run once, 150 ms after
        ' the call.
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               t.Dispose()
                               act()
                           End Sub
        t.Start()
    End Sub

    ''' <summary>In a picker: search, click the first row found, press its select button.</summary>
    Private Shared Sub Pick(ByVal dialog As Form, ByVal search As String, ByVal grid As String, ByVal button As String)
        ' DoEvents gives the dialog's reaction to the new search text a chance to run before the
        ' grid is read. When no row is found, the button is still pressed with nothing current.
        CType(Field(dialog, "TextBoxSearch"), TextBox).Text = search
        Application.DoEvents()
        Dim g As DataGridView = CType(Field(dialog, grid), DataGridView)
        If g.RowCount > 0 Then g.CurrentCell = g.Rows(0).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
        CType(Field(dialog, button), Button).PerformClick()
    End Sub

    ''' <summary>The user double-clicks a cell of the grid's last line.</summary>
    Private Shared Sub DoubleClickLast(ByVal f As Form, ByVal grid As DataGridView, ByVal column As String, ByVal handler As String)
        ' Clearing the selection first leaves the chosen cell as the only selected one. The
        ' handler is then raised directly with that cell's column index and the last row's index.
        grid.ClearSelection()
        grid.CurrentCell = grid.Rows(grid.RowCount - 1).Cells(column)
        grid.CurrentCell.Selected = True
        Raise(f, handler, New DataGridViewCellEventArgs(grid.Columns(column).Index, grid.RowCount - 1))
    End Sub

    <Fact>
    Public Sub AccountRegisterOpensAnAccountForAClient()
        Dim main As MDIParent1 = MainWindow()
        ' The client and the GL are this test's own; the GL is given subsidiary 1 and account 1
        ' before the picker is searched by its code.
        Dim code As String = Unique("R")
        Exec("INSERT INTO client (idproject, client_code, account_name, closed) VALUES (@p0,@p1,@p2,0)", ProjectID, code, "REGISTER " & code)
        Dim idclient As String = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        Dim gl As String = NewGL("SHARE CAPITAL")
        Exec("UPDATE gl4 SET subsidiary=1, account=1 WHERE idgl4=@p0", gl)
        Dim gl_code As String = CStr(Scalar("SELECT gl4_code FROM gl4 WHERE idgl4=@p0", gl))
        ' One unused Account Register number, so the save checked below has a number to take and
        ' mark used.
        NewDocNumbers("ACCOUNT REGISTER", 1)
        Raise(main, "AccountRegisterToolStripMenuItem_Click")
        Application.DoEvents()
        Dim f As frmAccountRegister_Holdout = main.MdiChildren.OfType(Of frmAccountRegister_Holdout)().First()
        Try
            Dim grid As DataGridView = CType(Field(f, "DataGridView1"), DataGridView)
            ' Add starts a new line in DataGridView1; the double-clicks below fill its client and
            ' account cells.
            Raise(f, "ButtonAdd_Click")
            ' The account before the client: refused, nothing saved.
            Messages.Clear()
            ' Picking the account while the line has no client must show the refusal and store no
            ' account_register row for this GL.
            OnDialog(Of frmSelectAccountSubsidiary)(Sub(d) Later(Sub() Pick(d, gl_code, "DataGridView", "ButtonSelect")))
            DoubleClickLast(f, grid, "gl4_name", "DataGridView1_CellDoubleClick")
            Assert.Contains("No Client. Please select and try again.", MessagesText())
            Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM account_register WHERE idgl4=@p0", gl)))
            ' The client, then the account: the account is registered under a document number.
            OnDialog(Of frmSelectClientNoClosed)(Sub(d) Later(Sub() Pick(d, code, "DataGridView", "ButtonSelect")))
            DoubleClickLast(f, grid, "client_code", "DataGridView1_CellDoubleClick")
            OnDialog(Of frmSelectAccountSubsidiary)(Sub(d) Later(Sub() Pick(d, gl_code, "DataGridView", "ButtonSelect")))
            DoubleClickLast(f, grid, "gl4_name", "DataGridView1_CellDoubleClick")
            ' RootQuery names the pellebexdb schema. The ids come from LAST_INSERT_ID, so the
            ' concatenated SQL holds plain numbers. Exactly one row must match, posted, and its
            ' document number must be marked used.
            Dim saved As DataTable = RootQuery("SELECT a.idaccount_register, a.posted, d.used FROM pellebexdb.account_register a JOIN pellebexdb.doc_num d USING (iddoc_num) WHERE a.idclient=" & idclient & " AND a.idgl4=" & gl)
            Assert.True(1 = saved.Rows.Count, MessagesText())
            Assert.True(CBool(saved.Rows(0)("posted")))
            Assert.True(CBool(saved.Rows(0)("used")))
            ' The new row keeps the id the database gave it.
            Assert.Equal(CInt(saved.Rows(0)("idaccount_register")), CInt(CType(Field(f, "myDataSet"), DataSet).Tables(0).Select("idclient=" & idclient)(0)("idaccount_register")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AccountRegisterCancelKeepsASavedAccountsDocumentUsed()
        ' A new line added, the saved account clicked, then Cancel: only the new line goes.
        Dim main As MDIParent1 = MainWindow()
        ' NewMember has already saved this member's account. Its document number is set used here,
        ' so the test can check that Cancel leaves it used.
        Dim m As Member = NewMember()
        Raise(main, "AccountRegisterToolStripMenuItem_Click")
        Application.DoEvents()
        Dim f As frmAccountRegister_Holdout = main.MdiChildren.OfType(Of frmAccountRegister_Holdout)().First()
        Try
            Dim iddoc_num As String = CStr(Scalar("SELECT iddoc_num FROM account_register WHERE idaccount_register=@p0", m.idaccount))
            Exec("UPDATE doc_num SET used=1 WHERE iddoc_num=@p0", iddoc_num)
            ' The search limits the grid to this member's account before Add appends the new line.
            CType(Field(f, "TextBoxSearch"), TextBox).Text = m.code
            Dim grid As DataGridView = CType(Field(f, "DataGridView1"), DataGridView)
            Raise(f, "ButtonAdd_Click")
            ' Row 0, the saved account, is made current before the close. Afterwards only that row
            ' may remain, and its number must still be used.
            grid.CurrentCell = grid.Rows(0).Cells("client_code")
            Raise(f, "btnClose_Click")
            Assert.True(CBool(Scalar("SELECT used FROM doc_num WHERE iddoc_num=@p0", iddoc_num)), MessagesText())
            Assert.Equal(1, grid.RowCount)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub BatchPDCPaymentTurnsTheDaysChecksIntoAnOR()
        Dim main As MDIParent1 = MainWindow()
        Dim m As Member = NewMember()
        ' A post-dated check of the loan, due on a day of its own.
        Dim due As Date = Today.AddDays(-1000 - CInt(Scalar("SELECT COUNT(*) FROM pdc")))
        ' The due day moves back one more day for each pdc row already in the table; with 5 rows
        ' it is today minus 1,005 days, so this check is alone on its day unless another check
        ' uses that day. The bank is inserted just before, so the pdc insert's LAST_INSERT_ID() is
        ' that bank's id. The check pays 100.00, all principal.
        Exec("INSERT INTO bank (bankname, closed) VALUES (@p0,0)", "PDC BANK " & m.code)
        Exec("INSERT INTO pdc (idloan, idbank, bank_account, pay_no, check_number, check_date, check_amount, principal, interest, service_fee) VALUES (@p0,LAST_INSERT_ID(),'SA-1',1,@p1,@p2,100,100,0,0)", m.idloan, m.code, due)
        Dim iddoc_num As String = NewDocNumbers("CASH COLLECTION", 1)
        Dim doc_num As String = CStr(Scalar("SELECT doc_num FROM doc_num WHERE iddoc_num=@p0", iddoc_num))
        Raise(main, "BatchPaymentPDCToolStripMenuItem_Click")
        Application.DoEvents()
        Dim f As frmBatchPayment = main.MdiChildren.OfType(Of frmBatchPayment)().First()
        Try
            ' Every client type, type and bank is included, but the from and to dates are both the
            ' due day, so the list must show this check alone.
            f.CheckBoxAllClient_Type.Checked = True
            f.CheckBoxAllType.Checked = True
            f.CheckBoxAllBank.Checked = True
            f.CheckBoxAllDates.Checked = False
            f.DateTimePickerPDCDate.Value = due
            f.DateTimePickerPDCDate2.Value = due
            MessageAnswer = DialogResult.Yes
            Raise(f, "ButtonShowPDC_Click")
            Assert.Equal(1, f.DataGridView1.RowCount)
            ' Posting needs one day, not all of them.
            f.CheckBoxAllDates.Checked = True
            ' With All Dates ticked, choosing the OR number is refused. Once it is unticked, the
            ' starting-number picker is answered with this test's number.
            Messages.Clear()
            Raise(f, "ButtonSelectDocNum_Click")
            Assert.Contains("All Dates selected. Choose one date.", MessagesText())
            f.CheckBoxAllDates.Checked = False
            OnDialog(Of frmSelectStartingNumber)(Sub(d) Later(Sub() Pick(d, doc_num, "DataGridView", "ButtonSelect")))
            Raise(f, "ButtonSelectDocNum_Click")
            Assert.Equal(doc_num, f.TextBoxORDocNum.Text)
            ' Picking the number makes the OR: a tran row exists under that number, the number is
            ' used, and the loan is credited 100.00 through a trandet_loan line.
            Dim idtran As Object = Scalar("SELECT idtran FROM tran WHERE iddoc_num=@p0", iddoc_num)
            Assert.True(idtran IsNot Nothing, MessagesText())
            Assert.True(CBool(Scalar("SELECT used FROM doc_num WHERE iddoc_num=@p0", iddoc_num)))
            ' The check's principal is credited to the loan, linked to it.
            Dim paid As Object = Scalar("SELECT SUM(td.credit) FROM trandet td JOIN trandet_loan tl USING (idtrandet) WHERE td.idtran=@p0 AND tl.idloan=@p1", idtran, m.idloan)
            Assert.True(Not IsDBNull(paid) AndAlso CDec(paid) = 100D, MessagesText())
        Finally
            f.Close()
        End Try
    End Sub

    <Theory>
    <InlineData(1)>
    <InlineData(0)>
    Public Sub CollectionListImportsTheBillingPerClient(ByVal billing_list_2 As Integer)
        Dim main As MDIParent1 = MainWindow()
        ' The menu option Billing List - 2 chooses frmTranBilling2, else frmTranBilling3.
        Exec("UPDATE menu_options SET accessibility=@p0 WHERE menu_name='Billing List - 2'", billing_list_2)
        ' A billing statement number for the list to be created under.
        Dim iddoc_num As String = NewDocNumbers("BILLING STATEMENT", 1)
        Dim doc_num As String = CStr(Scalar("SELECT doc_num FROM doc_num WHERE iddoc_num=@p0", iddoc_num))
        ' Two billing lines of one member and one of another (tab separated, as the payroll office sends them).
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Unique("billing") & ".txt")
        ' Each line has eleven tab-separated fields, and the last one is the line's total. Member
        ' 123 has a loan line of 110 and a savings line of 50, and member 456 a loan line of 220,
        ' so the list should total 160 and 220.
        IO.File.WriteAllText(file, String.Join(vbCrLf, {
            String.Join(vbTab, {"123", "ONE MEMBER", "L", "LN-1", "LOAN", "100", "10", "0", "0", "0", "110"}),
            String.Join(vbTab, {"123", "ONE MEMBER", "S", "SD-1", "SAVINGS", "0", "0", "0", "0", "0", "50"}),
            String.Join(vbTab, {"456", "TWO MEMBER", "L", "LN-2", "LOAN", "200", "20", "0", "0", "0", "220"})}) & vbCrLf)
        Raise(main, "CollectionListToolStripMenuItem_Click")
        Application.DoEvents()
        Dim f As Form = main.MdiChildren.First(Function(c) TypeOf c Is frmTranBilling2 OrElse TypeOf c Is frmTranBilling3)
        ' With Billing List - 2 at 1 the menu must open frmTranBilling2, otherwise
        ' frmTranBilling3.
        Assert.Equal(billing_list_2 = 1, TypeOf f Is frmTranBilling2)
        Try
            ' No billing statement yet: nothing to import into.
            Messages.Clear()
            ' Importing before any billing document is chosen must be refused.
            Raise(f, "ButtonCreateBillingList_Click")
            Assert.Contains("No document selected.", MessagesText())
            OnDialog(Of frmSelectStartingNumber)(Sub(d) Later(Sub() Pick(d, doc_num, "DataGridView", "ButtonSelect")))
            Raise(f, "ButtonStartingNumber_Click")
            Assert.True(CInt(Field(f, "IDTran")) > 0, MessagesText())
            Assert.True(CBool(Scalar("SELECT used FROM doc_num WHERE iddoc_num=@p0", iddoc_num)))
            ' OpenFile prepares the form's own OpenFileDialog with the temporary file, so the
            ' import that follows reads it.
            OpenFile(CType(Field(f, "OpenFileDialog1"), OpenFileDialog), file)
            Raise(f, "ButtonCreateBillingList_Click")
            ' The billing list: one row per member with the member's total bill.
            Dim list As DataTable = CType(CType(Field(f, "dgvTranDet"), DataGridView).DataSource, DataTable)
            ' The list has two rows, one per member rather than one per billing line. Client codes
            ' come back padded to six digits, so 123 becomes '000123'.
            Assert.True(list IsNot Nothing AndAlso list.Rows.Count = 2, MessagesText())
            Assert.Equal(160D, CDec(list.Select("client_code='000123'")(0)("total_bill")))
            Assert.Equal(220D, CDec(list.Select("client_code='000456'")(0)("total_bill")))
        Finally
            ' The option goes back to 1 and the temporary file is removed even when an assertion
            ' fails.
            Exec("UPDATE menu_options SET accessibility=1 WHERE menu_name='Billing List - 2'")
            f.Close()
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub OfficialReceiptOfAPostedCollectionShowsItsLinesInTheViewer()
        Dim main As MDIParent1 = MainWindow()
        Dim m As Member = NewMember()
        Dim f As frmTranCashCollection3 = NewCollection(main)
        Try
            PayLoanAndAccount(f, m, 25)
            ' An OR is printed only for a posted collection.
            Messages.Clear()
            ' Printing before the collection is posted must be refused with "Not Posted.".
            Raise(f, "ButtonPrintDoc_Click")
            Assert.Contains("Not Posted.", MessagesText())
            MessageAnswer = DialogResult.Yes
            Raise(f, "frmTranCashCollection_KeyDown", New KeyEventArgs(Keys.F5))
            ' -1 and Nothing remain if the OR window never opens, so the asserts below fail
            ' instead of passing on leftover values.
            Dim lines As Integer = -1
            Dim total As String = Nothing
            ' The handler reads the viewer's first data source as a DataTable and the total_amount
            ' parameter, then closes the window so the print call can return.
            OnDialog(Of frmPrintingOR)(Sub(p)
                                           lines = CType(p.ReportViewer1.LocalReport.DataSources(0).Value, DataTable).Rows.Count
                                           total = p.ReportViewer1.LocalReport.Parameters.First(Function(x) x.Name = "total_amount").Values(0)
                                           p.Close()
                                       End Sub)
            Raise(f, "ButtonPrintDoc_Click")
            ' Loan, account and cash-on-hand lines; cash 125.00.
            Assert.True(3 = lines, MessagesText())
            ' The cash of 125.00 is the loan's 100.00 plus the account's 25.00. FormatNumber
            ' writes it in the current culture with two decimals.
            Assert.Equal(FormatNumber(125, 2), total)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CashCollectionWithReprintPrintsNothingWithoutItsLicenceKey()
        Dim main As MDIParent1 = MainWindow()
        Raise(main, "CashCollectionWithReprintToolStripMenuItem_Click")
        Application.DoEvents()
        Dim f As frmTranCashCollectionReprint = main.MdiChildren.OfType(Of frmTranCashCollectionReprint)().First()
        Try
            Messages.Clear()
            ' Printing on an unactivated screen must show "Not Activated.".
            Raise(f, "ButtonCustomPrint_Click")
            Assert.Contains("Not Activated.", MessagesText())
            ' A made-up key is refused and the screen stays unactivated.
            OnDialog(Of frmLicensekeyORReprint)(Sub(d)
                                                    ' The key dialog is handled as soon as it opens,
                                                    ' without Later: a made-up key, Activate, then
                                                    ' Close.
                                                    d.TextBoxLicenseKey.Text = "ABCD-1234"
                                                    d.ButtonActivate.PerformClick()
                                                    d.btnClose.PerformClick()
                                                End Sub)
            Raise(f, "ButtonActivate_Click")
            Assert.Contains("Invalid License Key.", MessagesText())
            ' The refused key must not show the success message, and printing afterwards must
            ' still be refused.
            Assert.DoesNotContain("Successfully Activated", MessagesText())
            Messages.Clear()
            Raise(f, "ButtonCustomPrint_Click")
            Assert.Contains("Not Activated.", MessagesText())
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>Cash Collection - With Reprint (reprint 1) and the three Cash Collection screens.</summary>
    <Theory>
    <InlineData(1, 1, 1)>
    <InlineData(1, 1, 0)>
    <InlineData(0, 1, 0)>
    <InlineData(0, 0, 0)>
    Public Sub CashCollectionOffersToSaveBeforeItRefreshes(ByVal collection_3 As Integer, ByVal collection_2 As Integer, ByVal reprint As Integer)
        ' (1,1,1) opens With Reprint; the other rows open Cash Collection - 3, - 2 and the first
        ' Cash Collection form in turn.
        Dim main As MDIParent1 = MainWindow()
        Dim m As Member = NewMember()
        Dim f As Form = CollectionScreen(main, collection_3, collection_2, reprint)
        Try
            Dim idtran As Integer = CInt(Field(f, "IDTran"))
            Assert.True(idtran > 0, MessagesText())
            ' The account's payment typed, not saved, and Refresh pressed: the screen offers to save it.
            PayLoanAndAccount(f, m, 70)
            MessageAnswer = DialogResult.Yes
            Messages.Clear()
            ' Refresh with the payment still unsaved must warn first, and the Yes answer saves the
            ' payment: trandet then holds the account line with a credit of 70.00.
            Raise(f, "btnRefreshData_Click")
            Assert.Contains("haven't been saved", MessagesText())
            Assert.Equal(70D, CDec(Scalar("SELECT credit FROM trandet WHERE idtran=@p0 AND idgl4=@p1", idtran, m.account_gl)))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>Changing the account of a line already saved keeps that line's own id: its
    ''' second save must not go to the line saved last (GetLastID after an update).</summary>
    <Theory>
    <InlineData(1, 1, 1)>
    <InlineData(1, 1, 0)>
    <InlineData(0, 1, 0)>
    <InlineData(0, 0, 0)>
    Public Sub CashCollectionChangesTheAccountOfASavedLineOnly(ByVal collection_3 As Integer, ByVal collection_2 As Integer, ByVal reprint As Integer)
        Dim main As MDIParent1 = MainWindow()
        Dim f As Form = CollectionScreen(main, collection_3, collection_2, reprint)
        Try
            Dim grid As DataGridView = CType(Field(f, "dgvTranDet"), DataGridView)
            Dim gl_a As String = NewGL("FEES"), gl_b As String = NewGL("FINES"), gl_c As String = NewGL("OTHER INCOME")
            ' Picks a GL for the current line through frmSelectGL, searched by the GL's code. The
            ' 200 ms sleep keeps a picker opened again from being taken for the one just closed.
            Dim setGL = Sub(idgl4 As String)
                            ' A picker opened again is answered once the watcher has seen it closed.
                            Threading.Thread.Sleep(200)
                            Dim code As String = CStr(Scalar("SELECT gl4_code FROM gl4 WHERE idgl4=@p0", idgl4))
                            OnDialog(Of frmSelectGL)(Sub(d) Later(Sub() SearchAndSelect(d, code, "FillData", "ButtonSelect")))
                            Raise(f, "ToolStripButtonGL_Click")
                        End Sub
            ' Line A, then line B: each is saved when its account is picked.
            ClickLastLine(grid)
            setGL(gl_a)
            Raise(f, "ToolStripButtonAddTranDet_Click")
            ClickLastLine(grid)
            setGL(gl_b)
            ' Both lines hold database ids once their accounts are picked; the ids are compared
            ' again after line A changes.
            Dim id_a As String = CStr(Lines(f).Select("idgl4=" & gl_a)(0)("idtrandet"))
            Dim id_b As String = CStr(Lines(f).Select("idgl4=" & gl_b)(0)("idtrandet"))
            ' Line A is given another account.
            grid.CurrentCell = grid.Rows(Lines(f).Rows.IndexOf(Lines(f).Select("idgl4=" & gl_a)(0))).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
            ' Line A's grid row is found by its index in the DataTable, which takes the grid to
            ' show the table's rows in table order. After the change, line A must keep id_a both
            ' in the table and in trandet, on gl_c, while line B stays on gl_b.
            setGL(gl_c)
            Assert.Equal(id_a, CStr(Lines(f).Select("idgl4=" & gl_c)(0)("idtrandet")))
            Assert.Equal(CInt(gl_c), CInt(Scalar("SELECT idgl4 FROM trandet WHERE idtrandet=@p0", id_a)))
            Assert.Equal(CInt(gl_b), CInt(Scalar("SELECT idgl4 FROM trandet WHERE idtrandet=@p0", id_b)))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>A check whose branch is picked again (a new branch added in the picker) keeps its
    ''' own id: the last id read after its update is the new branch's, not the check's.</summary>
    <Theory>
    <InlineData(1, 1, 1)>
    <InlineData(1, 1, 0)>
    <InlineData(0, 1, 0)>
    <InlineData(0, 0, 0)>
    Public Sub CheckPaymentKeepsItsIdWhenItsBranchIsPickedAgain(ByVal collection_3 As Integer, ByVal collection_2 As Integer, ByVal reprint As Integer)
        Dim main As MDIParent1 = MainWindow()
        Dim m As Member = NewMember()
        Dim f As Form = CollectionScreen(main, collection_3, collection_2, reprint)
        Try
            PayLoanAndAccount(f, m, 50)
            Dim checks As DataGridView = CType(Field(f, "dgvCheck"), DataGridView)
            Raise(f, "ToolStripButtonAddCheck_Click")
            ' In each picker: Add, the new row's name, Save, Select.
            Dim addNew = Sub(picker As Type, name As String)
                             ' A picker opened again is answered once the watcher has seen it closed.
                             Threading.Thread.Sleep(200)
                             ' bankname for the bank picker, branch for the branch picker; the
                             ' action runs inside the picker after the Later delay.
                             Dim column As String = If(picker Is GetType(frmSelectBank), "bankname", "branch")
                             Dim add As Action(Of Form) = Sub(d) Later(Sub()
                                                                           CType(Field(d, "ToolStripButtonAddNewBank"), ToolStripButton).PerformClick()
                                                                           CType(CType(Field(d, "myBindingSource"), BindingSource).Current, DataRowView)(column) = name
                                                                           CType(Field(d, "ButtonSave"), Button).PerformClick()
                                                                           CType(Field(d, "ButtonSelect"), Button).PerformClick()
                                                                       End Sub)
                             If picker Is GetType(frmSelectBank) Then OnDialog(Of frmSelectBank)(add) Else OnDialog(Of frmSelectBankBranch)(add)
                             Raise(f, If(picker Is GetType(frmSelectBank), "ToolStripButtonBankCheck_Click", "ToolStripButtonBankBranchCheck_Click"))
                             Assert.True(name.Equals(checks.CurrentRow.Cells(column).Value), MessagesText())
                         End Sub
            ' Bank, then a first branch, then the check's id is noted. Picking a second new branch
            ' must update the same check_in row, which the database must then show on the second
            ' branch.
            addNew(GetType(frmSelectBank), m.code & "BANK")
            addNew(GetType(frmSelectBankBranch), m.code & "FIRST")
            Dim idcheck_in As String = CStr(checks.CurrentRow.Cells("idcheck_in").Value)
            addNew(GetType(frmSelectBankBranch), m.code & "SECOND")
            Assert.Equal(idcheck_in, CStr(checks.CurrentRow.Cells("idcheck_in").Value))
            Assert.Equal(m.code & "SECOND", CStr(Scalar("SELECT b.branch FROM check_in c JOIN bank_branch b ON c.idbank_branch=b.idbank_branch WHERE c.idcheck_in=@p0", idcheck_in)))
            ' The detail table must also hold exactly two lines carrying that idcheck.
            Assert.Equal(2, Lines(f).Select("idcheck=" & idcheck_in).Length)
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' In the bank and branch pickers a new row not yet saved is not selected by Enter, and a save that
    ''' fails (a name already listed) keeps the add mode: Select stays off and Cancel still discards it.
    ''' </summary>
    <Fact>
    Public Sub CheckPickersKeepAnUnsavedBankUntilItIsSaved()
        Dim main As MDIParent1 = MainWindow()
        Dim m As Member = NewMember()
        Dim f As frmTranCashCollection3 = NewCollection(main)
        Try
            PayLoanAndAccount(f, m, 50)
            Raise(f, "ToolStripButtonAddCheck_Click")
            ' The same sequence runs for the bank picker and then for the branch picker.
            For Each picker As Type In {GetType(frmSelectBank), GetType(frmSelectBankBranch)}
                Dim column As String = If(picker Is GetType(frmSelectBank), "bankname", "branch")
                Dim name As String = m.code & picker.Name
                Dim states As New List(Of String)
                Dim add As Action(Of Form) = Sub(d) Later(Sub()
                                                              ' The name & "X" row is inserted first, so the first
                                                              ' save below fails because the name is already
                                                              ' listed; a branch goes under the picker's own
                                                              ' idBank.
                                                              If picker Is GetType(frmSelectBank) Then Exec("INSERT INTO bank (bankname) VALUES (@p0)", name & "X") Else Exec("INSERT INTO bank_branch (idbank, branch) VALUES (@p0,@p1)", Field(d, "idBank"), name & "X")
                                                              CType(Field(d, "ToolStripButtonAddNewBank"), ToolStripButton).PerformClick()
                                                              ' Enter on the new, unsaved row must not close the
                                                              ' picker, so the DialogResult recorded next must
                                                              ' still be None.
                                                              Raise(d, "frmSelectBank_KeyDown", New KeyEventArgs(Keys.Enter))
                                                              states.Add(d.DialogResult.ToString())
                                                              CType(CType(Field(d, "myBindingSource"), BindingSource).Current, DataRowView)(column) = name & "X"
                                                              CType(Field(d, "ButtonSave"), Button).PerformClick()
                                                              ' After the failed save, Select must be disabled and
                                                              ' btnClose must still read Cancel. Changing the name
                                                              ' to one not yet listed then lets the second save
                                                              ' through, and Select closes the picker.
                                                              states.Add(CType(Field(d, "ButtonSelect"), Button).Enabled & " " & CType(Field(d, "btnClose"), Button).Text)
                                                              CType(CType(Field(d, "myBindingSource"), BindingSource).Current, DataRowView)(column) = name
                                                              CType(Field(d, "ButtonSave"), Button).PerformClick()
                                                              CType(Field(d, "ButtonSelect"), Button).PerformClick()
                                                          End Sub)
                If picker Is GetType(frmSelectBank) Then OnDialog(Of frmSelectBank)(add) Else OnDialog(Of frmSelectBankBranch)(add)
                Raise(f, If(picker Is GetType(frmSelectBank), "ToolStripButtonBankCheck_Click", "ToolStripButtonBankBranchCheck_Click"))
                ' The expected record is "None" from the Enter, then "False Cancel" from the
                ' failed save.
                Assert.True(String.Join("/", states) = "None/False Cancel", picker.Name & " " & String.Join("/", states) & " " & MessagesText())
                Assert.True(name.Equals(f.dgvCheck.CurrentRow.Cells(column).Value), MessagesText())
            Next
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>A collector just added in the collector picker and selected is saved and becomes the screen's collector.</summary>
    <Fact>
    Public Sub CollectorPickerSelectsACollectorJustAdded()
        Dim main As MDIParent1 = MainWindow()
        Dim f As frmTranCashCollection3 = NewCollection(main)
        Try
            ' A unique surname, so the collector can be found by it afterwards.
            Dim surname As String = Unique("NEW")
            OnDialog(Of frmSelectCollector)(Sub(d) Later(Sub()
                                                             CType(Field(d, "ToolStripButtonAddCollector"), ToolStripButton).PerformClick()
                                                             Dim row As DataRowView = CType(CType(Field(d, "myBindingSource"), BindingSource).Current, DataRowView)
                                                             row("surname") = surname
                                                             row("firstname") = "ANA"
                                                             ' No save button is pressed: Select alone must store
                                                             ' the new row, since the assertion below reads its
                                                             ' id from the collector table.
                                                             CType(Field(d, "ButtonSelect"), Button).PerformClick()
                                                         End Sub))
            Raise(f, "ButtonCollectorSetting_Click")
            Assert.Equal(CStr(Scalar("SELECT idcollector FROM collector WHERE surname=@p0", surname)), CStr(Field(f, "CollectorID")))
            ' The collector box shows "surname, firstname".
            Assert.Equal(surname & ", ANA", f.TextBoxCollectorSetting.Text)
        Finally
            f.Close()
        End Try
    End Sub
End Class
