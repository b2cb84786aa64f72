' Drives the program's transaction screens through their own private handlers and checks the
' results in the database, for the menu, vouchers, checks, withdrawals, loan imports, forward
' balances and petty cash. Each test first builds its own rows with unique codes: accounts,
' document numbers, clients, savings registers and loans. It then opens a screen through
' NewVoucher or the main window, which creates a new document from a fresh number. It writes lines
' with SetLines the way the screen saves them, answers the dialogs the screen will open by
' registering the answer before the click, and reads tran and trandet back to check posting,
' balances and line ids. Settings a test changes in shared tables (menu options, the forward
' balance date, the admin fee) are put back in Finally blocks.
Imports System.Reflection

''' <summary>
''' Menu Transaction (all but Loans): the screens the menu opens, the vouchers (lines that must
''' balance, save, post), withdrawals and collections, and their printing. Each test makes its own
''' document numbers and accounts (codes with a unique suffix) in the database the program made.
''' </summary>
Public Class TransactionsTests

    ''' <summary>
    ''' Looks up an instance method of the target's runtime type by name, public or not, with no
    ''' parameters, and calls it. If no such method exists, GetMethod returns Nothing and the call
    ''' fails.
    ''' </summary>
    Private Shared Sub CallMember(ByVal target As Object, ByVal name As String)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, Type.EmptyTypes, Nothing).Invoke(target, Nothing)
    End Sub

    ''' <summary>Unused document numbers of a document type; returns the first one's id.</summary>
    Private Shared Function NewDocNumbers(ByVal doc_type As String, ByVal count As Integer) As String
        ' The number rows must carry the type's id, so a screen's unused-number picker for that
        ' type can list them.
        Dim iddoc_type As String = GetDocTypeID(doc_type)
        Dim first As String = Nothing
        ' The shared unique stem keeps this call's numbers apart from other tests' numbers. Each
        ' number is the stem plus a two-digit counter; with count 2 the numbers end in "01" and
        ' "02".
        Dim stem As String = Unique("9")
        For i As Integer = 1 To count
            Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used, cancelled) VALUES (@p0,@p1,@p2,0,0)", ProjectID, iddoc_type, stem & i.ToString("00"))
            ' Only the first insert's id is kept. Callers that need the later numbers, such as the
            ' Enter test below, take them as the following ids.
            If first Is Nothing Then first = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        Next
        Return first
    End Function

    Private Shared Function NewAccount(ByVal name As String) As String
        ' The code is unique, and the name repeats it, so pickers can find the account by
        ' searching for the code.
        Dim code As String = Unique("G")
        ' idgl3 is set to 0, so the account hangs under no real parent. A test that needs flags
        ' such as withdrawal or subsidiary sets them afterwards.
        Exec("INSERT INTO gl4 (idproject, idgl3, gl4_code, gl4_name) VALUES (@p0,0,@p1,@p2)", ProjectID, code, name & " " & code)
        Return CStr(Scalar("SELECT LAST_INSERT_ID()"))
    End Function

    ''' <summary>The main window logged in as admin (the login needs a closed connection).</summary>
    ''' <summary>A voucher screen with a new document (its first line open).</summary>
    Private Shared Function NewVoucher(Of T As {Form, New})(ByVal doc_type As String) As T
        ' Runs as admin with the system date set, because Add New and posting depend on both.
        EnsureAdmin()
        EnsureSystemDate()
        Dim f As New T
        f.Show()
        ' Lets the form finish its Load and Shown work before fields are set.
        Application.DoEvents()
        ' Two numbers are made: one for this document, and one left unused for a later Add New in
        ' the same test.
        Dim iddoc_num As String = NewDocNumbers(doc_type, 2)
        ' Both the shown starting-number text and the private id are set, so the screen treats
        ' this number as already chosen from its picker.
        CType(Field(f, "TextBoxStartingNumber"), TextBox).Text = CStr(Scalar("SELECT doc_num FROM doc_num WHERE iddoc_num=@p0", iddoc_num))
        SetField(f, "StartingNumber_iddoc_num", iddoc_num)
        ' The picker opened by Add New is answered through BeginInvoke. The fill-and-select
        ' therefore runs from the dialog's own message loop once it is showing, not during its
        ' construction.
        OnDialog(Of frmSelectDocumentUnused)(Sub(d) d.BeginInvoke(Sub()
                                                                      Filled(d, d.DataGridView)
                                                                      d.ButtonSelect.PerformClick()
                                                                  End Sub))
        Raise(f, "btnAdd_Click")
        Application.DoEvents()
        ' IDTran stays 0 when Add New made no tran row; the screen's messages are then shown in
        ' the failure text.
        Assert.True(CInt(Field(f, "IDTran")) > 0, "no new document: " & MessagesText())
        Return f
    End Function

    ''' <summary>The document's lines (account, debit, credit), saved as the screen saves them.</summary>
    Private Shared Sub SetLines(ByVal f As Form, ByVal lines As Object()())
        ' The lines table is the first table of the screen's own dataset. Writing into it keeps
        ' the grid, the binding source and the adapter in step.
        Dim t As DataTable = CType(Field(f, "myDataSetTranDet"), DataSet).Tables(0)
        For i As Integer = 0 To lines.Length - 1
            ' Select with an empty filter returns the current rows without deleted ones. Existing
            ' lines are therefore overwritten in grid order before any new row is added. For
            ' example, a new voucher with one open line and two requested lines reuses that row
            ' and adds one more. Rows beyond the requested count are left as they are.
            Dim live As DataRow() = t.Select("")
            Dim r As DataRow
            If live.Length > i Then
                r = live(i)
            Else
                r = t.NewRow
                ' A new row needs its document's idtran before the adapter inserts it.
                r("idtran") = Field(f, "IDTran")
                t.Rows.Add(r)
            End If
            r("idgl4") = lines(i)(0)
            r("debit") = lines(i)(1)
            r("credit") = lines(i)(2)
        Next
        ' EndEdit commits any pending grid edit into the row, so Update also sends the value being
        ' typed.
        CType(Field(f, "myBindingSourceTranDet"), BindingSource).EndEdit()
        ' Sends the inserts and updates through the screen's own adapter, and its commands, to
        ' trandet.
        CType(Field(f, "myAdapterTranDet"), MySql.Data.MySqlClient.MySqlDataAdapter).Update(t)
        ' As the screen does after each save (GetLastID): the saved lines take their ids.
        Dim ids As DataTable = New DataTable
        ' idtran is concatenated as an integer from CInt, not as free text. The ids are read in
        ' ascending order.
        Using a As New MySql.Data.MySqlClient.MySqlDataAdapter("SELECT idtrandet FROM trandet WHERE idtran=" & CInt(Field(f, "IDTran")) & " ORDER BY idtrandet", myConn)
            a.Fill(ids)
        End Using
        ' Pairs the rows, ordered by idtrandet, with the saved ids in ascending order, up to the
        ' smaller of the two counts.
        Dim rows As DataRow() = t.Select("", "idtrandet")
        For i As Integer = 0 To Math.Min(rows.Length, ids.Rows.Count) - 1
            rows(i)("idtrandet") = ids.Rows(i)(0)
        Next
        ' Marks the rows unchanged, so a later Update or HasChanges check sees only edits made
        ' after this point.
        t.AcceptChanges()
        ' As the grid does after each edited cell.
        CallPrivate(f, "RefreshTotals")
    End Sub

    ''' <summary>Prints with the screen's custom print button: the lines the print screen hands the viewer.</summary>
    Private Shared Function PrintedRows(ByVal f As Form) As Integer
        ' Stays -1 when the print dialog never appears, so the test's count check fails instead of
        ' passing on a default.
        Dim shown As Integer = -1
        OnDialog(Of frmPrintingCustomJV)(Sub(p)
                                             ' Refresh, as the user would, in case the viewer is still being filled.
                                             p.ButtonRefresh.PerformClick()
                                             ' Counts the rows handed to the viewer's first data
                                             ' source, not what the report renders.
                                             shown = p.ReportViewer1.LocalReport.DataSources(0).Value.Rows.Count
                                             p.btnClose.PerformClick()
                                         End Sub)
        ' The dialog answer is registered before this click because the print screen is modal and
        ' opens inside the handler.
        Raise(f, "ButtonPrintDocCustom_Click")
        Return shown
    End Function

    ''' <summary>A select dialog's list filled: its Shown handler lets the form paint before it fills, and a test may answer it then.</summary>
    Private Shared Sub Filled(ByVal d As Form, ByVal grid As DataGridView, Optional ByVal shown As String = "frmSelectLoanRelease_Shown")
        ' Raises Shown only while the list is empty. A dialog that has already filled itself is
        ' not filled again, which would duplicate its rows.
        If grid.RowCount = 0 Then Raise(d, shown)
    End Sub

    Private Shared Function Posted(ByVal f As Form) As Boolean
        ' Reads the flag from the database rather than from the screen's checkbox, so a post that
        ' failed to save reads as not posted.
        Return CBool(Scalar("SELECT posted FROM tran WHERE idtran=@p0", Field(f, "IDTran")))
    End Function

    ''' <summary>Types a value into the first line's cell and validates it as the grid does on leaving it; True when refused.</summary>
    Private Shared Function TypeInCell(ByVal f As Form, ByVal column As String, ByVal text As String) As Boolean
        Dim g As DataGridView = CType(Field(f, "dgvTranDet"), DataGridView)
        ' Row 0 is used, so callers put the line under test first.
        g.CurrentCell = g(column, 0)
        ' BeginEdit(True) selects the cell's text, so setting the editing control replaces the
        ' whole value.
        g.BeginEdit(True)
        g.EditingControl.Text = text
        ' DataGridViewCellValidatingEventArgs has no public constructor, so it is built by
        ' reflection from the column index, row 0 and the typed text as the formatted value.
        Dim e As DataGridViewCellValidatingEventArgs = CType(Activator.CreateInstance(GetType(DataGridViewCellValidatingEventArgs), BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, New Object() {g.CurrentCell.ColumnIndex, 0, text}, Nothing), DataGridViewCellValidatingEventArgs)
        Raise(f, "dgvTranDet_CellValidating", e)
        ' Cancels the edit so the typed text is never committed. Each call checks one value
        ' against the line's unchanged data.
        g.CancelEdit()
        ' e.Cancel is set by the screen's handler when it refuses the value. For a withdrawal,
        ' that is when the debit exceeds the available balance.
        Return e.Cancel
    End Function

    ''' <summary>A member's savings account (a withdrawable account type) with a posted deposit; returns idaccount_register.</summary>
    Private Shared Function NewSavings(ByVal deposit As Decimal, ByVal individual_holdout As Decimal, ByRef idgl4 As String, ByRef client_code As String) As String
        idgl4 = NewAccount("SAVINGS")
        ' withdrawal=1 makes the account type show in the withdrawal pickers, and subsidiary and
        ' account let lines carry an account register.
        Exec("UPDATE gl4 SET withdrawal=1, subsidiary=1, account=1 WHERE idgl4=@p0", idgl4)
        client_code = Unique("M")
        Exec("INSERT INTO client (idproject, client_code, account_name) VALUES (@p0,@p1,@p2)", ProjectID, client_code, "MEMBER " & client_code)
        Dim idclient As String = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        Dim iddoc_num As String = NewDocNumbers("ACCOUNT REGISTER", 1)
        ' The register is inserted already posted, with the member's own hold-out. For example,
        ' NewSavings(1000, 100, ...) gives a member with 1000 deposited and 100 held back on this
        ' account alone.
        Exec("INSERT INTO account_register (idproject, iddoc_num, idgl4, idclient, holdout, posted) VALUES (@p0,@p1,@p2,@p3,@p4,1)", ProjectID, iddoc_num, idgl4, idclient, individual_holdout)
        Dim idar As String = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        ' A posted tran stands in for the deposit, so the balance has a posted credit behind it.
        Exec("INSERT INTO tran (idproject, doc_date, posted, cancelled) VALUES (@p0, CURDATE(), 1, 0)", ProjectID)
        ' LAST_INSERT_ID() here is the tran just inserted, so the order of these three inserts
        ' matters.
        Exec("INSERT INTO trandet (idtran, idgl4, idclient, debit, credit) VALUES (LAST_INSERT_ID(), @p0, @p1, 0, @p2)", idgl4, idclient, deposit)
        ' LAST_INSERT_ID() is now the trandet line. The link gives the deposit to this register,
        ' which is how the balance is counted per account.
        Exec("INSERT INTO trandet_account (idtrandet, idaccount_register) VALUES (LAST_INSERT_ID(), @p0)", idar)
        Return idar
    End Function

    ''' <summary>
    ''' Each menu handler is raised twice. Exactly one child window with the caption must exist, so
    ''' a second click must reuse or refocus the open screen rather than open another.
    ''' </summary>
    <Theory>
    <InlineData("CashCollectionWithReprintToolStripMenuItem_Click", "Cash Collection - With Reprint")>
    <InlineData("BatchPaymentPDCToolStripMenuItem_Click", "Batch PDC Payment")>
    <InlineData("CashDisbursementCheckToolStripMenuItem_Click", "Disbursement - Check")>
    <InlineData("CashDisbursementCashToolStripMenuItem_Click", "Disbursement-Cash")>
    <InlineData("JournalToolStripMenuItem_Click", "Journal Voucher")>
    <InlineData("ZALVATIAToolStripMenuItem_Click", "DM/CM")>
    <InlineData("SavingsInterestTransToolStripMenuItem_Click", "Savings Interest")>
    <InlineData("ClosingEntryToolStripMenuItem_Click", "Closing Entry")>
    <InlineData("PurchaseJournalToolStripMenuItem_Click", "Purchase Journal")>
    <InlineData("SalesJournalToolStripMenuItem_Click", "Sales Journal")>
    <InlineData("WithdrawalHoldOutToolStripMenuItem_Click", "Withdrawal-Hold-Out")>
    <InlineData("WithdrawalToolStripMenuItem_Click", "Withdrawal")>
    <InlineData("WithdrawalHoldOut2ToolStripMenuItem_Click", "Withdrawal-Hold-Out 2")>
    <InlineData("ForwardBalanceLoanToolStripMenuItem_Click", "Forward Balance")>
    <InlineData("BankReconToolStripMenuItem_Click", "Book/Bank Reconciliation")>
    Public Sub MenuItemOpensItsScreenOnce(ByVal handler As String, ByVal caption As String)
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        ' Forward Balance posts on the project's forward balance date (project setup).
        Exec("UPDATE project SET forward_balance_date=CURDATE() WHERE idproject=@p0 AND forward_balance_date IS NULL", ProjectID)
        Raise(main, handler)
        Raise(main, handler)
        Application.DoEvents()
        ' Matches on the window caption, so a screen whose Text differs from the expected caption
        ' counts as not opened.
        Assert.Equal(1, main.MdiChildren.Count(Function(c) c.Text = caption))
        main.MdiChildren.First(Function(c) c.Text = caption).Close()
    End Sub

    <Fact>
    Public Sub CashCollectionAndCollectionListFollowTheMenuOptions()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        ' With all three alternative options turned off, the menu must fall back to the base Cash
        ' Collection screen and to frmTranBilling3 for the collection list.
        Exec("UPDATE menu_options SET accessibility=0 WHERE menu_name IN ('Cash Collection - 2','Cash Collection - 3','Billing List - 2')")
        Try
            Raise(main, "CashCollectionToolStripMenuItem_Click")
            Raise(main, "CollectionListToolStripMenuItem_Click")
            Application.DoEvents()
            Assert.Equal(1, main.MdiChildren.OfType(Of frmTranCashCollection)().Count())
            Assert.Equal(1, main.MdiChildren.OfType(Of frmTranBilling3)().Count())
            ' Turning on only 'Cash Collection - 3' must switch the same menu item to the third
            ' screen. Exactly one instance is expected, since the first screen is a different
            ' type.
            Exec("UPDATE menu_options SET accessibility=1 WHERE menu_name='Cash Collection - 3'")
            Raise(main, "CashCollectionToolStripMenuItem_Click")
            Application.DoEvents()
            Assert.Equal(1, main.MdiChildren.OfType(Of frmTranCashCollection3)().Count())
        Finally
            ' Restores the options and closes every child window even when an assertion fails,
            ' because menu_options and the main window are shared with the other tests.
            Exec("UPDATE menu_options SET accessibility=1 WHERE menu_name IN ('Cash Collection - 2','Cash Collection - 3','Billing List - 2')")
            For Each c As Form In main.MdiChildren
                c.Close()
            Next
        End Try
    End Sub

    <Fact>
    Public Sub JournalVoucherPostsOnlyWhenItsLinesBalance()
        EnsureAdmin()
        Dim cash As String = NewAccount("CASH")
        Dim income As String = NewAccount("INCOME")
        Dim f As frmTranJournalVoucher = NewVoucher(Of frmTranJournalVoucher)("JOURNAL VOUCHER")
        Try
            Dim idtran As Integer = CInt(Field(f, "IDTran"))
            Assert.True(idtran > 0, MessagesText())
            ' 100 debit against 60 credit is out by 40, so the post must be refused and the tran
            ' row must stay unposted.
            SetLines(f, {New Object() {cash, 100, 0}, New Object() {income, 0, 60}})
            ' Answers Yes to the post confirmation, so the refusal comes from the balance check
            ' and not from the user.
            MessageAnswer = DialogResult.Yes
            Messages.Clear()
            Raise(f, "ButtonPost_Click")
            Assert.Contains("Unbalance. Posting failed.", MessagesText())
            Assert.False(CBool(Scalar("SELECT posted FROM tran WHERE idtran=@p0", idtran)))

            ' Rewrites the same two rows to 100 and 100, so the second attempt posts. The sums
            ' prove no leftover line from the first attempt remains.
            SetLines(f, {New Object() {cash, 100, 0}, New Object() {income, 0, 100}})
            Messages.Clear()
            Raise(f, "ButtonPost_Click")
            Assert.True(CBool(Scalar("SELECT posted FROM tran WHERE idtran=@p0", idtran)), MessagesText())
            Assert.Equal(100D, CDec(Scalar("SELECT SUM(debit) FROM trandet WHERE idtran=@p0", idtran)))
            Assert.Equal(100D, CDec(Scalar("SELECT SUM(credit) FROM trandet WHERE idtran=@p0", idtran)))
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>The voucher viewers (DM/CM as a loan opens it, and Journal Voucher's): a blank line
    ''' added after the balanced lines and not saved is dropped when F5 posts.</summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub VoucherViewPostsWithANewBlankLine(ByVal dmcm As Boolean)
        ' Runs once on the DM/CM viewer and once on the Journal Voucher viewer. In both cases the
        ' edit screen made the document and was then closed.
        EnsureAdmin()
        Dim cash As String = NewAccount("CASH")
        Dim income As String = NewAccount("INCOME")
        Dim f As Form = If(dmcm, NewView(NewVoucher(Of frmTranZALVATIA)("DM/CM"), New frmTranZALVATIA_View),
                                 NewView(NewVoucher(Of frmTranJournalVoucher)("JOURNAL VOUCHER"), New frmTranJournalVoucher_View))
        Try
            Dim idtran As Integer = CInt(Field(f, "IDTran"))
            SetLines(f, {New Object() {cash, 100, 0}, New Object() {income, 0, 100}})
            ' Adds an empty line in the grid only, without saving it, before posting.
            Raise(f, "ToolStripButtonAddTranDet_Click")
            MessageAnswer = DialogResult.Yes
            Messages.Clear()
            ' F5 is sent through the handler the viewer actually wires, whatever its name. Two
            ' lines must remain, so the blank one is neither saved nor blocks the post.
            Raise(f, "frmTranCashCollection_KeyDown", New KeyEventArgs(Keys.F5))
            Assert.True(CBool(Scalar("SELECT posted FROM tran WHERE idtran=@p0", idtran)), MessagesText())
            Assert.Equal(2L, CLng(Scalar("SELECT COUNT(*) FROM trandet WHERE idtran=@p0", idtran)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PrintingAVoucherShowsItsLinesInTheViewer()
        EnsureAdmin()
        Dim cash As String = NewAccount("CASH")
        Dim expense As String = NewAccount("EXPENSE")
        Dim f As frmTranJournalVoucher = NewVoucher(Of frmTranJournalVoucher)("JOURNAL VOUCHER")
        Try
            ' 250 on each side balances, and the Save button writes the document before printing.
            SetLines(f, {New Object() {expense, 250, 0}, New Object() {cash, 0, 250}})
            Raise(f, "btnSave_Click")
            ' The two saved lines must reach the print dialog's viewer as two rows.
            Assert.Equal(2, PrintedRows(f))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub BankReconReportListsTheBanksChecks()
        EnsureAdmin()
        Dim bank_gl As String = NewAccount("BANK")
        ' The bank is tied to its own new general ledger account, so the report reads only this
        ' test's checks.
        Exec("INSERT INTO bank_our (idproject, bankname, idgl4) VALUES (@p0,@p1,@p2)", ProjectID, "TEST BANK " & bank_gl, bank_gl)
        Dim idbank As String = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        ' The check number is marked used in batch 1, and one check_out row is written against it.
        ' The report should list exactly this one check.
        Exec("INSERT INTO check_num (idproject, idbank_our, batch, check_num, used) VALUES (@p0,@p1,1,@p2,1)", ProjectID, idbank, Unique("C"))
        Dim idcheck_num As String = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        Exec("INSERT INTO check_out (idcheck_num, check_date, check_amount, payee) VALUES (@p0, CURDATE(), 500, 'PAYEE')", idcheck_num)
        Using r As New frmReportBankRecon
            r.idbank_pass = idbank
            ' The bank name passed to the report need not match the stored name; the report is
            ' filtered by idbank_pass.
            r.bankname_pass = "TEST BANK"
            Dim rows As Integer = -1
            ' The report form is itself the dialog answered, because ShowDialog below opens it
            ' modally.
            OnDialog(Of frmReportBankRecon)(Sub(d)
                                                d.ButtonRefresh.PerformClick()
                                                ' Casts the data source value to DataTable to count
                                                ' what the viewer was given.
                                                rows = CType(d.ReportViewer1.LocalReport.DataSources(0).Value, DataTable).Rows.Count
                                                d.btnClose.PerformClick()
                                            End Sub)
            r.ShowDialog()
            ' rows stays -1 if the refresh handler never ran, which the check reports.
            Assert.True(1 = rows, MessagesText())
        End Using
    End Sub

    ''' <summary>Bank Recon: a bank added again is refused, and the bank that the search shows stays listed.</summary>
    <Fact>
    Public Sub BankReconKeepsTheShownBankWhenAnAddIsRefused()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Dim shown_gl As String = NewAccount("BANK"), other_gl As String = NewAccount("BANK")
        ' Two banks are inserted with their own accounts, so adding the other bank's account again
        ' duplicates an existing bank.
        Exec("INSERT INTO bank_our (idproject, bankname, idgl4) VALUES (@p0,@p1,@p2),(@p0,@p3,@p4)", ProjectID, "SHOWN " & shown_gl, shown_gl, "OTHER " & other_gl, other_gl)
        Raise(main, "BankReconToolStripMenuItem_Click")
        Dim f As frmBankRecon = main.MdiChildren.OfType(Of frmBankRecon)().First()
        Try
            ' Waits until the bank list has loaded before searching, so the search filters a
            ' filled list.
            Listed(f.DataGridViewBankOur)
            Messages.Clear()
            ' The search narrows the list to the shown bank alone.
            f.ToolStripTextBoxSearchBank.Text = "SHOWN " & shown_gl
            ' The account picker is answered with the other bank's code, which is already in use
            ' by a bank.
            AnswerPicker(Of frmSelectGL_All)(CStr(Scalar("SELECT gl4_code FROM gl4 WHERE idgl4=@p0", other_gl)))
            f.ToolStripButtonAddBank.PerformClick()
            ' Lets the add run and its message be shown before checking.
            Pump(300)
            Assert.Contains("Add Bank: Duplicate entry.", MessagesText())
            ' After the refusal the list must still show only the searched bank. Reloading it
            ' without the search would show both.
            Assert.Equal(1, f.DataGridViewBankOur.RowCount)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DisbursementCheckPostsWhenItsCheckCoversTheLinesAndTakesTheCheckNumber()
        EnsureAdmin()
        Dim expense As String = NewAccount("EXPENSE")
        Dim bank_gl As String = NewAccount("BANK")
        Exec("INSERT INTO bank_our (idproject, bankname, idgl4) VALUES (@p0,@p1,@p2)", ProjectID, "CV BANK " & bank_gl, bank_gl)
        Dim idbank As String = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        Dim check_num As String = Unique("K")
        ' An unused check number of batch 0 for this bank, which the check-number picker should
        ' offer.
        Exec("INSERT INTO check_num (idproject, idbank_our, batch, check_num, used) VALUES (@p0,@p1,0,@p2,0)", ProjectID, idbank, check_num)
        Dim f As frmTranCashDisbursementCheck = NewVoucher(Of frmTranCashDisbursementCheck)("CASH DISBURSEMENT")
        Try
            ' A single 500 debit line. The credit side is to come from the check.
            SetLines(f, {New Object() {expense, 500, 0}})
            ' The line's payee (a client), then a check added by the screen, of our bank, for less than the lines.
            Exec("INSERT INTO client (idproject, client_code, account_name) VALUES (@p0,@p1,'SUPPLIER')", ProjectID, Unique("P"))
            ' A check needs a payee, taken from the line's client, so the line gets a fresh
            ' client.
            CType(Field(f, "myDataSetTranDet"), DataSet).Tables(0).Rows(0)("idclient") = Scalar("SELECT LAST_INSERT_ID()")
            Dim g As DataGridView = CType(Field(f, "dgvTranDet"), DataGridView)
            ' The check is added for the line under the current cell.
            g.CurrentCell = g("debit", 0)
            Raise(f, "ToolStripButtonAddCheck_Click")
            Dim checks As DataTable = CType(Field(f, "myDataSetCheck"), DataSet).Tables(0)
            Assert.True(1 = checks.Rows.Count, MessagesText())
            Dim c As DataRow = checks.Rows(0)
            ' The check is written for 400, less than the 500 line, to make the post fail first.
            c("idbank_our") = idbank : c("idgl4") = bank_gl : c("bankname") = "CV BANK" : c("check_amount") = 400
            OnDialog(Of frmSelectCheckNumber)(Sub(d)
                                                  Filled(d, d.DataGridView)
                                                  d.ButtonSelect.PerformClick()
                                              End Sub)
            ' Picking the number must mark it used in check_num at once, before any post.
            CallPrivate(f, "SelectCheckNumber")
            Assert.True(CBool(Scalar("SELECT used FROM check_num WHERE check_num=@p0", check_num)), MessagesText())
            MessageAnswer = DialogResult.Yes
            Messages.Clear()
            Raise(f, "CheckBoxPosted_Click")
            ' A 400 check cannot cover a 500 line, so the post is refused with the screen's
            ' message.
            Assert.Contains("Not Balanced.", MessagesText())
            Assert.False(Posted(f))

            ' Raising the check to 500 makes the check cover the line, so the second post
            ' succeeds.
            c("check_amount") = 500
            Raise(f, "CheckBoxPosted_Click")
            Assert.True(Posted(f), MessagesText())
            ' The check is credited to its bank's account.
            Assert.Equal(500D, CDec(Scalar("SELECT SUM(credit) FROM trandet WHERE idtran=@p0 AND idgl4=@p1", Field(f, "IDTran"), bank_gl)))
            ' The check written out must carry the final amount, 500, not the first 400.
            Assert.Equal(500D, CDec(Scalar("SELECT co.check_amount FROM check_out co JOIN check_num cn ON co.idcheck_num=cn.idcheck_num WHERE cn.check_num=@p0", check_num)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DisbursementCashPostsWithoutACheckOnlyWhenItsLinesBalance()
        EnsureAdmin()
        Dim cash As String = NewAccount("CASH")
        Dim expense As String = NewAccount("EXPENSE")
        Dim f As frmTranCashDisbursementCash = NewVoucher(Of frmTranCashDisbursementCash)("CASH DISBURSEMENT-CASH")
        Try
            ' 300 debit against 200 credit is out by 100. The cash screen has no check to make up
            ' the difference, so the post is refused.
            SetLines(f, {New Object() {expense, 300, 0}, New Object() {cash, 0, 200}})
            MessageAnswer = DialogResult.Yes
            Messages.Clear()
            Raise(f, "ButtonPost_Click")
            Assert.Contains("Not Balanced.", MessagesText())
            Assert.False(Posted(f))
            ' The same two rows are corrected to 300 and 300; the post then succeeds on the same
            ' document.
            SetLines(f, {New Object() {expense, 300, 0}, New Object() {cash, 0, 300}})
            Raise(f, "ButtonPost_Click")
            Assert.True(Posted(f), MessagesText())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DMCMIsPostedAndUnpostedByTheAdministrator()
        EnsureAdmin()
        Dim loans As String = NewAccount("LOANS")
        Dim savings As String = NewAccount("SAVINGS")
        Dim f As frmTranZALVATIA = NewVoucher(Of frmTranZALVATIA)("DM/CM")
        Try
            ' 75 on each side balances.
            SetLines(f, {New Object() {loans, 75, 0}, New Object() {savings, 0, 75}})
            MessageAnswer = DialogResult.Yes
            Raise(f, "ButtonPost_Click")
            Assert.True(Posted(f), MessagesText())
            ' The same button on a posted document unposts it when the user is admin, so a second
            ' click turns the flag back off.
            Raise(f, "ButtonPost_Click")
            Assert.False(Posted(f), MessagesText())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SavingsInterestVoucherPostsTheInterestToTheGeneralLedger()
        EnsureAdmin()
        Dim expense As String = NewAccount("INTEREST EXPENSE")
        Dim savings As String = NewAccount("SAVINGS")
        Dim f As frmTranSavingsInterest = NewVoucher(Of frmTranSavingsInterest)("SAVINGS INTEREST")
        Try
            ' 12.5 on each side balances. The amounts are Decimal so they compare exactly with the
            ' stored value.
            SetLines(f, {New Object() {expense, 12.5D, 0}, New Object() {savings, 0, 12.5D}})
            ' GL in a grid sorted by credit changes the line shown first, the second saved.
            Dim payable As String = NewAccount("INTEREST PAYABLE")
            ' Sorting by credit descending puts the savings credit line, saved second, in the
            ' grid's first row. The pick must follow the shown row, not the saved order.
            CType(Field(f, "myBindingSourceTranDet"), BindingSource).Sort = "credit DESC"
            Dim code As String = CStr(Scalar("SELECT gl4_code FROM gl4 WHERE idgl4=@p0", payable))
            OnDialog(Of frmSelectGL_All)(Sub(d)
                                             d.TextBoxSearch.Text = code
                                             d.ButtonSelect.PerformClick()
                                         End Sub)
            Raise(f, "ToolStripButtonGL_Click")
            ' Exactly one saved line must now be on the payable account with credit 12.5. The
            ' picked account went to the credit line that was shown first.
            Assert.True(1L = CLng(Scalar("SELECT COUNT(*) FROM trandet WHERE idtran=@p0 AND idgl4=@p1 AND credit=12.5", Field(f, "IDTran"), payable)), MessagesText())
            MessageAnswer = DialogResult.Yes
            Raise(f, "ButtonPost_Click")
            Assert.True(Posted(f), MessagesText())
            ' The posted tran must keep the Savings Interest document type.
            Assert.Equal(GetDocTypeID("SAVINGS INTEREST"), CStr(Scalar("SELECT iddoc_type FROM tran WHERE idtran=@p0", Field(f, "IDTran"))))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ClosingEntryWithOnlyZeroLinesHasNothingToPost()
        EnsureAdmin()
        Dim income As String = NewAccount("INCOME")
        Dim equity As String = NewAccount("UNDIVIDED")
        Dim f As frmTranClosingEntry = NewVoucher(Of frmTranClosingEntry)("CLOSING ENTRY")
        Try
            ' Both lines are zero on each side, so there is nothing to post.
            SetLines(f, {New Object() {income, 0, 0}, New Object() {equity, 0, 0}})
            MessageAnswer = DialogResult.Yes
            Messages.Clear()
            Raise(f, "ButtonPost_Click")
            Assert.Contains("Nothing to Post", MessagesText())
            Assert.False(Posted(f))
            ' The refused post also leaves no lines saved: the two zero lines written by SetLines
            ' are gone from the database.
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM trandet WHERE idtran=@p0", Field(f, "IDTran"))))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PurchaseJournalPostsAndPrintsItsLines()
        EnsureAdmin()
        Dim purchases As String = NewAccount("PURCHASES")
        Dim payable As String = NewAccount("PAYABLE")
        Dim f As frmTranPurchaseJournal = NewVoucher(Of frmTranPurchaseJournal)("PURCHASE JOURNAL")
        Try
            ' 900 on each side balances. This screen posts through its Posted checkbox rather than
            ' a Post button.
            SetLines(f, {New Object() {purchases, 900, 0}, New Object() {payable, 0, 900}})
            MessageAnswer = DialogResult.Yes
            Raise(f, "CheckBoxPosted_Click")
            Assert.True(Posted(f), MessagesText())
            ' Printing a posted document still hands both lines to the viewer.
            Assert.Equal(2, PrintedRows(f))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SalesJournalLineTakesTheAccountPickedAndPosts()
        EnsureAdmin()
        Dim receivable As String = NewAccount("RECEIVABLE")
        Dim sales As String = NewAccount("SALES")
        Dim f As frmTranSalesJournal = NewVoucher(Of frmTranSalesJournal)("SALES JOURNAL")
        Try
            ' A saved 250 debit line with no account yet, for the GL picker to fill.
            SetLines(f, {New Object() {DBNull.Value, 250, 0}})
            Dim code As String = CStr(Scalar("SELECT gl4_code FROM gl4 WHERE idgl4=@p0", receivable))
            OnDialog(Of frmSelectGL_All)(Sub(d)
                                             d.TextBoxSearch.Text = code
                                             d.ButtonSelect.PerformClick()
                                         End Sub)
            Raise(f, "ToolStripButtonGL_Click")
            ' The pick must save the receivable account onto that line in the database, not only
            ' in the grid.
            Assert.True(1L = CLng(Scalar("SELECT COUNT(*) FROM trandet WHERE idtran=@p0 AND idgl4=@p1", Field(f, "IDTran"), receivable)), MessagesText())
            ' Completes the document with a balancing 250 credit on sales before posting.
            SetLines(f, {New Object() {receivable, 250, 0}, New Object() {sales, 0, 250}})
            MessageAnswer = DialogResult.Yes
            Raise(f, "CheckBoxPosted_Click")
            Assert.True(Posted(f), MessagesText())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WithdrawalCannotExceedTheAccountBalance()
        EnsureAdmin()
        Dim idgl4 As String = Nothing, client_code As String = Nothing
        ' A member with 1000 deposited and no hold-out, so the withdrawable balance is 1000.
        Dim idar As String = NewSavings(1000, 0, idgl4, client_code)
        Dim f As frmTranWithdrawal = NewVoucher(Of frmTranWithdrawal)("SAVINGS WITHDRAWAL")
        Try
            SetLines(f, {New Object() {idgl4, 0, 0}})
            ' The register is set on the line in memory only; the balance check reads it from the
            ' row.
            CType(Field(f, "myDataSetTranDet"), DataSet).Tables(0).Rows(0)("idaccount_register") = idar
            Messages.Clear()
            ' 1500 is more than the 1000 balance, so the cell is refused with the screen's
            ' message.
            Assert.True(TypeInCell(f, "debit", "1500"))
            Assert.Contains("Exceeding Balance", MessagesText())
            ' 1000 equals the balance and is accepted: the limit includes the full balance.
            Assert.False(TypeInCell(f, "debit", "1000"), MessagesText())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WithdrawalHoldOutKeepsTheHoldOutsBackAndCapsTheHoldOutWithoutAKey()
        EnsureAdmin()
        Dim idgl4 As String = Nothing, client_code As String = Nothing
        ' 1000 deposited, with 100 held back on the member's own register.
        NewSavings(1000, 100, idgl4, client_code)
        Dim f As frmTranWithdrawalHoldOut = NewVoucher(Of frmTranWithdrawalHoldOut)("SAVINGS WITHDRAWAL")
        Try
            ' Withdrawal Setup (from the screen): without a licence key a hold-out is capped at 200.
            OnDialog(Of frmWithdrawalSetup)(Sub(d)
                                                Dim g As DataGridView = d.DataGridViewAccount
                                                Filled(d, g, "BasicForm_Shown")
                                                ' Selects the row of this test's account type, since
                                                ' the setup list shows every withdrawable type.
                                                g.CurrentCell = g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("idgl4").Value) = idgl4).Cells("gl4_code")
                                                d.TextBoxHoldOutAmount.Text = "500"
                                                d.ButtonSetHoldOut.PerformClick()
                                                d.btnClose.PerformClick()
                                            End Sub)
            Messages.Clear()
            Raise(f, "ButtonWithdrawalSetup_Click")
            Assert.Contains("Maximum amount is limited to 200.00", MessagesText())
            ' The cap is stored on the account type as 200, not the 500 typed.
            Assert.Equal(200D, CDec(Scalar("SELECT hold_out_amount FROM gl4 WHERE idgl4=@p0", idgl4)))

            PickSavingsAccount(f, client_code)
            ' 1000 less the account type's 200 and the member's own 100.
            Assert.True(TypeInCell(f, "debit", "750"))
            ' 700 is exactly the available amount and must be accepted.
            Assert.False(TypeInCell(f, "debit", "700"), MessagesText())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WithdrawalHoldOutStartsNoDocumentWhenTheStartingNumberIsCancelledAndUnCancels()
        ' The same checks run on the three withdrawal screens, each on a document made by
        ' NewVoucher.
        For Each open As Func(Of Form) In New Func(Of Form)() {Function() NewVoucher(Of frmTranWithdrawalHoldOut)("SAVINGS WITHDRAWAL"), Function() NewVoucher(Of frmTranWithdrawalHoldOut2)("SAVINGS WITHDRAWAL"), Function() NewVoucher(Of frmTranWithdrawal)("SAVINGS WITHDRAWAL")}
            Dim f As Form = open()
            Try
                ' The number the document was made from, which the screen keeps in a private
                ' field.
                Dim iddoc_num As Object = Field(f, "StartingNumber_iddoc_num")
                ' The starting-number picker is closed without choosing anything.
                OnDialog(Of frmSelectStartingNumber)(Sub(d) d.btnClose.PerformClick())
                CType(Field(f, "ButtonStartingNumber"), Button).PerformClick()
                ' Closing the picker must not start another document on that number, so exactly
                ' one tran still uses it.
                Assert.True(1L = CLng(Scalar("SELECT COUNT(*) FROM tran WHERE iddoc_num=@p0", iddoc_num)), f.Name)

                MessageAnswer = DialogResult.Yes
                ' Cancels the document with the confirmation answered Yes, then clicks again to
                ' restore it. Both states are read from the database.
                Raise(f, "CheckBoxCancelled_Click")
                Assert.True(CBool(Scalar("SELECT cancelled FROM tran WHERE idtran=@p0", Field(f, "IDTran"))), f.Name & ": " & MessagesText())
                Raise(f, "CheckBoxCancelled_Click")
                Assert.False(CBool(Scalar("SELECT cancelled FROM tran WHERE idtran=@p0", Field(f, "IDTran"))), f.Name & ": " & MessagesText())
            Finally
                f.Close()
            End Try
        Next
    End Sub

    <Fact>
    Public Sub WithdrawalHoldOut2RefusesActivationWithoutAValidKeyAndKeepsTheHoldOutBack()
        EnsureAdmin()
        Dim idgl4 As String = Nothing, client_code As String = Nothing
        ' 600 deposited, with the member's own hold-out of 250.
        NewSavings(600, 250, idgl4, client_code)
        Dim f As frmTranWithdrawalHoldOut2 = NewVoucher(Of frmTranWithdrawalHoldOut2)("SAVINGS WITHDRAWAL")
        Try
            OnDialog(Of frmLicensekeyWithdrawalHoldOut)(Sub(d)
                                                            ' A key that cannot be valid, so activation must be
                                                            ' refused and no licence recorded.
                                                            d.TextBoxLicenseKey.Text = "NOT-A-KEY"
                                                            d.ButtonActivate.PerformClick()
                                                            d.btnClose.PerformClick()
                                                        End Sub)
            Messages.Clear()
            Raise(f, "ButtonActivation_Click")
            Assert.Contains("Invalid License Key.", MessagesText())
            Assert.DoesNotContain("Successfully Activated", MessagesText())
            ' The licence check itself must still report no key after the refused activation.
            Assert.False(Check_License_Key_WithdrawalHoldOut())

            ' The pick shows no message (without an admin-fee account it added a line that failed).
            Messages.Clear()
            PickSavingsAccount(f, client_code)
            Assert.True("" = MessagesText(), MessagesText())
            ' 600 less the member's 250 leaves 350. 351 is refused and 350 accepted.
            Assert.True(TypeInCell(f, "debit", "351"))
            Assert.False(TypeInCell(f, "debit", "350"), MessagesText())

            ' Posted against the withdrawal fund set in the screen's fund interface (admin).
            Dim cash As String = NewAccount("CASH")
            OnDialog(Of frmWDInterface)(Sub(d)
                                            Dim g As DataGridView = d.DataGridView1
                                            Filled(d, g, "BasicForm_Shown")
                                            ' Selects the row of the new cash account in the fund
                                            ' list before saving it as the fund.
                                            g.CurrentCell = g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("idgl4").Value) = cash).Cells("gl4_code")
                                            d.ButtonSave.PerformClick()
                                            d.btnClose.PerformClick()
                                        End Sub)
            Raise(f, "ButtonRFCode_Click")
            ' A 350 withdrawal debit on the savings type. The screen adds the fund's credit when
            ' posting.
            SetLines(f, {New Object() {idgl4, 350, 0}})
            MessageAnswer = DialogResult.Yes
            Raise(f, "ButtonPost_Click")
            Assert.True(Posted(f), MessagesText())
            ' The fund account must take the whole 350 as its credit, which is what balances the
            ' document.
            Assert.Equal(350D, CDec(Scalar("SELECT SUM(credit) FROM trandet WHERE idtran=@p0 AND idgl4=@p1", Field(f, "IDTran"), cash)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub WithdrawalPickingTheAccountAgainKeepsTheLinesId()
        EnsureAdmin()
        Dim idgl4 As String = Nothing, client_code As String = Nothing
        ' One member with 1000 and no hold-out, used by both screens in turn.
        NewSavings(1000, 0, idgl4, client_code)
        For Each open As Func(Of Form) In New Func(Of Form)() {Function() NewVoucher(Of frmTranWithdrawal)("SAVINGS WITHDRAWAL"), Function() NewVoucher(Of frmTranWithdrawalHoldOut)("SAVINGS WITHDRAWAL")}
            Dim f As Form = open()
            Try
                PickSavingsAccount(f, client_code)
                Dim line As DataRow = CType(Field(f, "myDataSetTranDet"), DataSet).Tables(0).Rows(0)
                ' The id the screen gave the line on the first pick, which must already be a saved
                ' trandet of this document.
                Dim id As Object = line("idtrandet")
                Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM trandet WHERE idtrandet=@p0 AND idtran=@p1", id, Field(f, "IDTran"))))
                ' The saved line keeps its id, and gives no message, when its account is picked
                ' again (a picker opened again is answered once the watcher has seen it closed).
                Threading.Thread.Sleep(200)
                Messages.Clear()
                PickSavingsAccount(f, client_code)
                ' Picking the same account again must update the same saved line rather than
                ' replace it with a new id.
                Assert.Equal(id, line("idtrandet"))
                Assert.True("" = MessagesText(), MessagesText())
            Finally
                f.Close()
            End Try
        Next
    End Sub

    <Fact>
    Public Sub WithdrawalHoldOut2KeepsALinesAccountAndChecksEachDocumentsOwnBalance()
        EnsureAdmin()
        Dim idgl4 As String = Nothing, other As String = Nothing, first As String = Nothing, second As String = Nothing
        ' First member: 300 deposited with 100 held back on its own register. Second member: 1000
        ' and no hold-out.
        Dim idar As String = NewSavings(300, 100, idgl4, first)
        NewSavings(1000, 0, other, second)
        Dim fee As String = NewAccount("ADMIN FEE")
        ' Sets the project's admin-fee account, inserting or updating the project_var row. It is
        ' set back to NULL in Finally.
        Exec("INSERT INTO project_var (idproject, admin_fee) VALUES (@p0,@p1) ON DUPLICATE KEY UPDATE admin_fee=@p1", ProjectID, fee)
        Dim f As frmTranWithdrawalHoldOut2 = NewVoucher(Of frmTranWithdrawalHoldOut2)("SAVINGS WITHDRAWAL")
        Try
            ' The account picked again for the same line: one line on it, one admin-fee line.
            Messages.Clear()
            PickSavingsAccount(f, first)
            ' The picker opened again is answered once the watcher has seen it closed.
            Threading.Thread.Sleep(200)
            ' Picks the same member's account again for the same line.
            PickSavingsAccount(f, first)
            Assert.True("" = MessagesText(), MessagesText())
            Dim idtran As Object = Field(f, "IDTran")
            ' Two picks must leave one admin-fee line, not one per pick.
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM trandet WHERE idtran=@p0 AND idgl4=@p1", idtran, fee)))
            ' The member's account must be on exactly one line of the document, linked to its
            ' register.
            Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM trandet td JOIN trandet_account ta ON td.idtrandet=ta.idtrandet WHERE td.idtran=@p0 AND ta.idaccount_register=@p1 AND td.idgl4=@p2", idtran, idar, idgl4)))

            ' The same balance check runs on Withdrawal-Hold-Out 2 here and on Withdrawal-Hold-Out
            ' below.
            MovedBackToTheFirstMembersDocument(f, second)
        Finally
            f.Close()
            Exec("UPDATE project_var SET admin_fee=NULL WHERE idproject=@p0", ProjectID)
        End Try
        ' The second screen runs after the admin fee has been cleared, so no fee line is expected
        ' there.
        Dim g As frmTranWithdrawalHoldOut = NewVoucher(Of frmTranWithdrawalHoldOut)("SAVINGS WITHDRAWAL")
        Try
            PickSavingsAccount(g, first)
            MovedBackToTheFirstMembersDocument(g, second)
        Finally
            g.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Another member's document, then back to the first member's: a debit is checked against 300
    ''' less the first member's own hold-out of 100.
    ''' </summary>
    Private Shared Sub MovedBackToTheFirstMembersDocument(ByVal f As Form, ByVal second As String)
        ' Add New makes a second document, which takes an unused number from the picker.
        OnDialog(Of frmSelectDocumentUnused)(Sub(d) d.BeginInvoke(Sub()
                                                                      Filled(d, d.DataGridView)
                                                                      d.ButtonSelect.PerformClick()
                                                                  End Sub))
        Raise(f, "btnAdd_Click")
        ' The new document's line is put on the second member's account, whose balance is 1000.
        PickSavingsAccount(f, second)
        ' Moves the screen back to the previous document, the first member's. Its limit must be
        ' that member's own 300 less 100, not the 1000 just picked.
        CType(Field(f, "myBindingSourceDocNumUsed"), BindingSource).MovePrevious()
        Messages.Clear()
        ' 201 is over the 200 left after the hold-out and is refused; 200 is accepted.
        Assert.True(TypeInCell(f, "debit", "201"), f.Name)
        Assert.False(TypeInCell(f, "debit", "200"), f.Name & ": " & MessagesText())
    End Sub

    ''' <summary>The first line's account picked in the withdrawal screen's account dialog.</summary>
    Private Shared Sub PickSavingsAccount(ByVal f As Form, ByVal client_code As String)
        OnDialog(Of frmSelectAccountRegister_Withdrawal)(Sub(d)
                                                             ' The search by the member's code narrows the list
                                                             ' to this member's registers before the select.
                                                             d.TextBoxSearch.Text = client_code
                                                             ' The Shown handler fills the list with the search
                                                             ' already set.
                                                             Raise(d, "frmSelectLoanRelease_Shown")
                                                             d.ButtonSelect.PerformClick()
                                                         End Sub)
        ' The user double-clicks the line's account cell.
        Dim g As DataGridView = CType(Field(f, "dgvTranDet"), DataGridView)
        g.CurrentCell = g("doc_num_ar", 0)
        Raise(f, "dgvTranDet_DoubleClick")
    End Sub

    <Fact>
    Public Sub ForwardBalanceImportsTheAccountsOpeningBalancesAndPostsThem()
        EnsureAdmin()
        ' Sets a forward balance date only when none exists, since Forward Balance posts on that
        ' date.
        Exec("UPDATE project SET forward_balance_date=CURDATE() WHERE idproject=@p0 AND forward_balance_date IS NULL", ProjectID)
        Dim idgl4 As String = Nothing, client_code As String = Nothing
        ' A savings register with no deposit, so its balance comes only from the forward balance.
        Dim idar As String = NewSavings(0, 0, idgl4, client_code)
        ' Clears every forward balance of the project, so the import finds only this register's
        ' 640.
        Exec("UPDATE account_register SET forward_balance=0 WHERE idproject=@p0", ProjectID)
        Exec("UPDATE account_register SET forward_balance=640 WHERE idaccount_register=@p0", idar)
        Dim f As frmTranForwardBalance = NewVoucher(Of frmTranForwardBalance)("FORWARD BALANCE LOAN")
        Try
            MessageAnswer = DialogResult.Yes
            ' The import builds the lines from the registers' forward balances, and the post then
            ' saves them as posted.
            Raise(f, "ButtonImportBalance_Click")
            Raise(f, "ButtonPost_Click")
            Assert.True(Posted(f), MessagesText())
            ' A forward balance is one-sided: the account's balance is its opening balance.
            Assert.Equal(640D, CDec(Get_Client_Account_Balance(idar)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub StartingNumberStartsANewDocumentOnTheSystemDate()
        Dim main As MDIParent1 = MainWindow()
        EnsureSystemDate()
        ' A forward balance date that is not the system date (the starts took it).
        Dim forward As Object = Scalar("SELECT forward_balance_date FROM project WHERE idproject=@p0", ProjectID)
        ' Moves the forward balance date a year before the system date. A start that used it would
        ' date the document a year back.
        Exec("UPDATE project SET forward_balance_date=@p1 WHERE idproject=@p0", ProjectID, gsSystemDate.AddYears(-1))
        Try
            ' Each entry holds the menu handler, the window caption and the document type of one
            ' screen.
            For Each screen As String() In {New String() {"JournalToolStripMenuItem_Click", "Journal Voucher", "JOURNAL VOUCHER"},
                                            New String() {"ZALVATIAToolStripMenuItem_Click", "DM/CM", "DM/CM"},
                                            New String() {"SavingsInterestTransToolStripMenuItem_Click", "Savings Interest", "SAVINGS INTEREST"},
                                            New String() {"ClosingEntryToolStripMenuItem_Click", "Closing Entry", "CLOSING ENTRY"},
                                            New String() {"PurchaseJournalToolStripMenuItem_Click", "Purchase Journal", "PURCHASE JOURNAL"}}
                ' One fresh number for each screen, for its starting-number picker to be answered
                ' with.
                Dim iddoc_num As String = NewDocNumbers(screen(2), 1)
                Dim doc_num As String = CStr(Scalar("SELECT doc_num FROM doc_num WHERE iddoc_num=@p0", iddoc_num))
                Raise(main, screen(0))
                Application.DoEvents()
                Dim f As Form = main.MdiChildren.First(Function(c) c.Text = screen(1))
                ' Answers the picker with this number's code before the button that opens it.
                AnswerPicker(Of frmSelectStartingNumber)(doc_num)
                Messages.Clear()
                CType(Field(f, "ButtonStartingNumber"), Button).PerformClick()
                Dim doc_date As Object = Scalar("SELECT doc_date FROM tran WHERE iddoc_num=@p0", iddoc_num)
                ' The screen is closed before the check, so a failing screen does not stay open
                ' for the next one.
                f.Close()
                ' Compares dates only, since the system date may carry a time.
                Assert.True(gsSystemDate.Date = CDate(doc_date), screen(1) & ": " & CStr(doc_date) & " " & MessagesText())
            Next
        Finally
            ' Puts back the date read before the change, even when a check fails.
            Exec("UPDATE project SET forward_balance_date=@p1 WHERE idproject=@p0", ProjectID, forward)
        End Try
    End Sub

    <Fact>
    Public Sub JournalVoucherAddNewTakesTheOfferedNumberOnEnterAfterItsPickerWasClosed()
        Dim main As MDIParent1 = MainWindow()
        ' Two consecutive numbers. The first becomes the starting document, and the second is what
        ' the later Add New should offer.
        Dim iddoc_num As String = NewDocNumbers("JOURNAL VOUCHER", 2)
        Dim doc_num As String = CStr(Scalar("SELECT doc_num FROM doc_num WHERE iddoc_num=@p0", iddoc_num))
        Raise(main, "JournalToolStripMenuItem_Click")
        Application.DoEvents()
        Dim f As Form = main.MdiChildren.First(Function(c) c.Text = "Journal Voucher")
        Try
            AnswerPicker(Of frmSelectStartingNumber)(doc_num)
            CType(Field(f, "ButtonStartingNumber"), Button).PerformClick()
            ' Add New: the user closes the New Number picker with a click on its Close button...
            OnDialog(Of frmSelectDocumentUnused)(Sub(d)
                                                     PickerList(d)
                                                     ' Focus is put on Close before it is clicked, as it
                                                     ' would be for a user clicking it.
                                                     d.btnClose.Focus()
                                                     d.btnClose.PerformClick()
                                                 End Sub)
            CType(Field(f, "btnAdd"), Button).PerformClick()
            ' Lets the closed picker finish before the next Add New opens a new one.
            Pump(200)
            ' ...and at the next Add New takes the number it offers with Enter.
            OnDialog(Of frmSelectDocumentUnused)(Sub(d)
                                                     PickerList(d)
                                                     ' Enter clicks a focused button; on the list it selects, as the dialog's Select.
                                                     If TypeOf d.ActiveControl Is Button Then CType(d.ActiveControl, Button).PerformClick() Else d.ButtonSelect.PerformClick()
                                                 End Sub)
            CType(Field(f, "btnAdd"), Button).PerformClick()
            ' The id after the first number is the second number made by NewDocNumbers. Exactly
            ' one tran must now use it.
            Assert.True(1 = CInt(Scalar("SELECT COUNT(*) FROM tran WHERE iddoc_num=@p0", CInt(iddoc_num) + 1)), MessagesText())
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>A voucher's two saved lines, the first still without an account: picking one for it leaves the second line as it was.</summary>
    Private Shared Sub AccountPickedForTheFirstLineOnly(Of T As {Form, New})(ByVal doc_type As String)
        Dim picked As String = NewAccount("PICKED")
        Dim other As String = NewAccount("OTHER")
        Dim f As T = NewVoucher(Of T)(doc_type)
        Try
            ' Line one has no account and a 250 debit; line two is other with a 250 credit.
            SetLines(f, {New Object() {DBNull.Value, 250, 0}, New Object() {other, 0, 250}})
            Dim g As DataGridView = CType(Field(f, "dgvTranDet"), DataGridView)
            ' The current cell is on line one, so the GL button acts on that line.
            g.CurrentCell = g("gl4_code", 0)
            Dim code As String = CStr(Scalar("SELECT gl4_code FROM gl4 WHERE idgl4=@p0", picked))
            OnDialog(Of frmSelectGL_All)(Sub(d)
                                             d.TextBoxSearch.Text = code
                                             d.ButtonSelect.PerformClick()
                                         End Sub)
            Raise(f, "ToolStripButtonGL_Click")
            ' The picked account must land on the 250 debit line, and the other line must keep its
            ' account and credit.
            Assert.True(1L = CLng(Scalar("SELECT COUNT(*) FROM trandet WHERE idtran=@p0 AND idgl4=@p1 AND debit=250", Field(f, "IDTran"), picked)), doc_type & ": " & MessagesText())
            Assert.True(1L = CLng(Scalar("SELECT COUNT(*) FROM trandet WHERE idtran=@p0 AND idgl4=@p1 AND credit=250", Field(f, "IDTran"), other)), doc_type & ": " & MessagesText())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PickingAnAccountForASavedLineWritesThatLineOnly()
        EnsureAdmin()
        AccountPickedForTheFirstLineOnly(Of frmTranJournalVoucher)("JOURNAL VOUCHER")
        AccountPickedForTheFirstLineOnly(Of frmTranCashDisbursementCheck)("CASH DISBURSEMENT")
        AccountPickedForTheFirstLineOnly(Of frmTranCashDisbursementCash)("CASH DISBURSEMENT-CASH")
        AccountPickedForTheFirstLineOnly(Of frmTranPurchaseJournal)("PURCHASE JOURNAL")
        AccountPickedForTheFirstLineOnly(Of frmTranSavingsInterest)("SAVINGS INTEREST")
    End Sub

    ''' <summary>A voucher viewer on a new voucher of its screen, closed first, as a loan application's View Voucher opens the DM/CM one.</summary>
    Private Shared Function NewView(ByVal voucher As Form, ByVal view As Form) As Form
        voucher.Close()
        ' Set late bound through CObj, because the view's type is only known here as Form. The
        ' view is given the closed voucher's number.
        CObj(view).iddoc_num_pass = Scalar("SELECT iddoc_num FROM tran WHERE idtran=@p0", Field(voucher, "IDTran"))
        view.Show()
        ' Gives the view time to load the voucher before the test uses it.
        Pump(300)
        Return view
    End Function

    ''' <summary>A voucher's four saved lines, three still without an account: the account, the account register and the loan picked for those three go to those lines.</summary>
    Private Shared Sub AccountAndLoanPickedForSavedLines(ByVal f As Form, ByVal doc_type As String)
        ' The loans account is for the loan, picked for the first line. The picked account is for
        ' line two, and the other account fills line four.
        Dim loans As String = NewAccount("LOANS"), picked As String = NewAccount("PICKED"), other As String = NewAccount("OTHER")
        Dim code As String = Unique("M")
        Exec("INSERT INTO client (idproject, client_code, account_name, closed) VALUES (@p0,@p1,@p2,0)", ProjectID, code, "MEMBER " & code)
        Dim idclient As String = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        ' A loan already posted and released, which is what the posted-loan picker lists.
        Exec("INSERT INTO loan (idproject, iddoc_num, idclient, idgl4, loan_amount, interest_rate, date_granted, doc_date, posted, released, cancelled, closed) VALUES (@p0,@p1,@p2,@p3,1000,0,CURDATE(),CURDATE(),1,1,0,0)",
             ProjectID, NewDocNumbers("LOAN APPLICATION", 1), idclient, loans)
        Dim idloan As String = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        Dim idgl4 As String = Nothing, client_code As String = Nothing
        Dim idar As String = NewSavings(0, 0, idgl4, client_code)
        Try
            ' Four saved lines: three without an account (one with a 250 credit) and a 250 debit
            ' on other.
            SetLines(f, {New Object() {DBNull.Value, 0, 0}, New Object() {DBNull.Value, 0, 250}, New Object() {DBNull.Value, 0, 0}, New Object() {other, 250, 0}})
            Dim g As DataGridView = CType(Field(f, "dgvTranDet"), DataGridView)
            ' Current cell on the second line, the 250 credit, for the GL pick.
            g.CurrentCell = g("debit", 1)
            AnswerPicker(Of frmSelectGL_All)(CStr(Scalar("SELECT gl4_code FROM gl4 WHERE idgl4=@p0", picked)))
            Raise(f, "ToolStripButtonGL_Click")
            ' Counts distinct accounts among the two expected lines. Two means the picked account
            ' went to the credit line and the other line kept its debit.
            Assert.True(2L = CLng(Scalar("SELECT COUNT(DISTINCT idgl4) FROM trandet WHERE idtran=@p0 AND ((idgl4=@p1 AND credit=250) OR (idgl4=@p2 AND debit=250))", Field(f, "IDTran"), picked, other)), doc_type & ": " & MessagesText())
            ' Current cell on the third line for the account register pick.
            g.CurrentCell = g("debit", 2)
            OnDialog(Of frmSelectAccountRegister)(Sub(d)
                                                      PickerList(d)
                                                      d.TextBoxSearch.Text = client_code
                                                      ' Fills the list after the search is set, so it
                                                      ' holds only this member's registers.
                                                      CallPrivate(d, "FillData")
                                                      d.ButtonSelect.PerformClick()
                                                  End Sub)
            Raise(f, "ToolStripButtonAccount_Click")
            ' LIMIT 2,1 takes the third saved line by id, which must be linked to the member's
            ' register.
            Assert.True(idar = CStr(Scalar("SELECT idaccount_register FROM trandet_account WHERE idtrandet=(SELECT idtrandet FROM trandet WHERE idtran=@p0 ORDER BY idtrandet LIMIT 2,1)", Field(f, "IDTran"))), doc_type & ": " & MessagesText())
            ' Current cell on the first line for the loan pick.
            g.CurrentCell = g("debit", 0)
            OnDialog(Of frmSelectLoanPostedRelease)(Sub(d)
                                                        Raise(d, "frmSelectLoanRelease_Shown")
                                                        d.TextBoxSearch.Text = code
                                                        CallPrivate(d, "FillData_Loan")
                                                        d.ButtonSelectLoan.PerformClick()
                                                    End Sub)
            Raise(f, "ToolStripButtonLoan_Click")
            ' The first saved line, found with MIN(idtrandet), must be linked to the loan.
            Assert.True(idloan = CStr(Scalar("SELECT idloan FROM trandet_loan WHERE idtrandet=(SELECT MIN(idtrandet) FROM trandet WHERE idtran=@p0)", Field(f, "IDTran"))), doc_type & ": " & MessagesText())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PickingAnAccountARegisterOrALoanForASavedLineWritesThatLine()
        EnsureAdmin()
        AccountAndLoanPickedForSavedLines(NewVoucher(Of frmTranSavingsInterest)("SAVINGS INTEREST"), "SAVINGS INTEREST")
        AccountAndLoanPickedForSavedLines(NewVoucher(Of frmTranClosingEntry)("CLOSING ENTRY"), "CLOSING ENTRY")
        AccountAndLoanPickedForSavedLines(NewVoucher(Of frmTranZALVATIA)("DM/CM"), "DM/CM")
        ' The DM/CM viewer gets the same checks on a voucher whose edit screen was closed first.
        AccountAndLoanPickedForSavedLines(NewView(NewVoucher(Of frmTranZALVATIA)("DM/CM"), New frmTranZALVATIA_View), "DM/CM view")
    End Sub

    <Fact>
    Public Sub DisbursementCheckPostsChecksWhoseCentsMakeTheNetAndDropsItsZeroLines()
        EnsureAdmin()
        Dim expense As String = NewAccount("EXPENSE")
        Dim cash As String = NewAccount("CASH")
        Dim bank_gl As String = NewAccount("BANK")
        Exec("INSERT INTO bank_our (idproject, bankname, idgl4) VALUES (@p0,@p1,@p2)", ProjectID, "CV BANK " & bank_gl, bank_gl)
        Dim idbank As String = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        ' Answers Yes to every confirmation in both parts of this test.
        MessageAnswer = DialogResult.Yes
        ' Lines that balance by themselves, and a line left at zero: posted without it.
        Dim f As frmTranCashDisbursementCheck = NewVoucher(Of frmTranCashDisbursementCheck)("CASH DISBURSEMENT")
        Try
            ' 100 and 100 balance by themselves; the third line is zero on both sides.
            SetLines(f, {New Object() {expense, 100, 0}, New Object() {cash, 0, 100}, New Object() {expense, 0, 0}})
            Raise(f, "CheckBoxPosted_Click")
            Assert.True(Posted(f), MessagesText())
            ' After posting, no zero line may remain saved for this document.
            Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM trandet WHERE idtran=@p0 AND debit=0 AND credit=0", Field(f, "IDTran"))))
        Finally
            f.Close()
        End Try
        ' Two checks of 0.10 and 0.20 pay a line of 0.30.
        f = NewVoucher(Of frmTranCashDisbursementCheck)("CASH DISBURSEMENT")
        Try
            ' A 0.30 debit line, to be paid by two checks.
            SetLines(f, {New Object() {expense, 0.3D, 0}})
            Exec("INSERT INTO client (idproject, client_code, account_name) VALUES (@p0,@p1,'SUPPLIER')", ProjectID, Unique("P"))
            CType(Field(f, "myDataSetTranDet"), DataSet).Tables(0).Rows(0)("idclient") = Scalar("SELECT LAST_INSERT_ID()")
            Dim g As DataGridView = CType(Field(f, "dgvTranDet"), DataGridView)
            Dim checks As DataTable = CType(Field(f, "myDataSetCheck"), DataSet).Tables(0)
            ' Each check is added for line one, then filled in as the last row of the check table.
            For Each amount As Decimal In {0.1D, 0.2D}
                g.CurrentCell = g("debit", 0)
                Raise(f, "ToolStripButtonAddCheck_Click")
                Dim c As DataRow = checks.Rows(checks.Rows.Count - 1)
                c("idbank_our") = idbank : c("idgl4") = bank_gl : c("bankname") = "CV BANK" : c("check_amount") = amount
            Next
            ' Two checks must have been added, one per click.
            Assert.True(2 = checks.Rows.Count, MessagesText())
            Messages.Clear()
            Raise(f, "CheckBoxPosted_Click")
            Assert.True(Posted(f), MessagesText())
            ' As decimals, 0.10 and 0.20 add up to exactly 0.30, so the post balances and the bank
            ' account is credited 0.30.
            Assert.Equal(0.3D, CDec(Scalar("SELECT SUM(credit) FROM trandet WHERE idtran=@p0 AND idgl4=@p1", Field(f, "IDTran"), bank_gl)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub JournalVoucherLoanReleaseImportsANetProceedsLineWithoutAClient()
        EnsureAdmin()
        NetProceedsLineWithoutAClientImported(Of frmTranJournalVoucher)("JOURNAL VOUCHER")
    End Sub

    <Fact>
    Public Sub SavingsInterestAndDMCMLoanReleaseImportANetProceedsLineWithoutAClient()
        EnsureAdmin()
        NetProceedsLineWithoutAClientImported(Of frmTranSavingsInterest)("SAVINGS INTEREST")
        NetProceedsLineWithoutAClientImported(Of frmTranZALVATIA)("DM/CM")
    End Sub

    Private Shared Sub NetProceedsLineWithoutAClientImported(Of T As {Form, New})(ByVal doc_type As String)
        Dim loans As String = NewAccount("LOANS")
        Dim fees As String = NewAccount("FEES")
        Dim cash As String = NewAccount("CASH")
        Dim code As String = Unique("M")
        Exec("INSERT INTO client (idproject, client_code, account_name, closed) VALUES (@p0,@p1,@p2,0)", ProjectID, code, "MEMBER " & code)
        Dim idclient As String = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        ' A loan that is posted but not yet released, which is what the new-release picker lists.
        Exec("INSERT INTO loan (idproject, iddoc_num, idclient, idgl4, loan_amount, terms, date_granted, doc_date, posted, released, cancelled) VALUES (@p0,@p1,@p2,@p3,1000,1,CURDATE(),CURDATE(),1,0,0)",
             ProjectID, NewDocNumbers("LOAN APPLICATION", 1), idclient, loans)
        Dim idloan As String = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        ' The loan's net proceeds: the loan, a fee kept without a client, the cash paid out.
        Exec("INSERT INTO trandet_netproceed (idloan, idgl4, idclient, debit, credit) VALUES (@p0,@p1,@p2,1000,0),(@p0,@p3,NULL,0,50),(@p0,@p4,@p2,0,950)", idloan, loans, idclient, fees, cash)
        Dim f As T = NewVoucher(Of T)(doc_type)
        Try
            OnDialog(Of frmSelectLoanNewRelease)(Sub(d)
                                                     d.TextBoxSearch.Text = code
                                                     ' The Shown handler fills the list with the member's
                                                     ' code already in the search.
                                                     Raise(d, "frmSelectLoanRelease_Shown")
                                                     d.ButtonSelectLoan.PerformClick()
                                                 End Sub)
            Raise(f, "ToolStripButtonLoanReleased_Click")
            ' All three net-proceed rows must be saved as lines of this document.
            Assert.True(3L = CLng(Scalar("SELECT COUNT(*) FROM trandet WHERE idtran=@p0", Field(f, "IDTran"))), doc_type & ": " & MessagesText())
            ' The fee line keeps its NULL client and its 50 credit, rather than taking the
            ' borrower's client.
            Assert.Equal(50D, CDec(Scalar("SELECT credit FROM trandet WHERE idtran=@p0 AND idgl4=@p1 AND idclient IS NULL", Field(f, "IDTran"), fees)))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub JournalVoucherLineDeleteLeavesTheOtherLinesEditsUnsaved()
        EnsureAdmin()
        Dim expense As String = NewAccount("EXPENSE")
        Dim cash As String = NewAccount("CASH")
        Dim f As frmTranJournalVoucher = NewVoucher(Of frmTranJournalVoucher)("JOURNAL VOUCHER")
        Try
            ' Two balanced lines, saved.
            SetLines(f, {New Object() {expense, 100, 0}, New Object() {cash, 0, 100}})
            Dim t As DataTable = CType(Field(f, "myDataSetTranDet"), DataSet).Tables(0)
            ' An unsaved edit of line two, in memory only.
            t.Rows(1)("credit") = 999
            Dim g As DataGridView = CType(Field(f, "dgvTranDet"), DataGridView)
            g.CurrentCell = g("debit", 0)
            MessageAnswer = DialogResult.Yes
            ' Deletes line one, the current line, with the confirmation answered Yes.
            Raise(f, "ToolStripButtonTrandetDelete_Click")
            ' One line is left in the database after the delete.
            Assert.True(1L = CLng(Scalar("SELECT COUNT(*) FROM trandet WHERE idtran=@p0", Field(f, "IDTran"))), MessagesText())
            ' The delete must not save the other line's pending 999 edit, so the database still
            ' holds 100.
            Assert.Equal(100D, CDec(Scalar("SELECT credit FROM trandet WHERE idtran=@p0 AND idgl4=@p1", Field(f, "IDTran"), cash)))
            ' The 999 edit must still be pending in the dataset after the delete.
            Assert.True(CType(Field(f, "myDataSetTranDet"), DataSet).HasChanges())
        Finally
            f.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Forward Balance, Get Loans while the lines are searched by the client's code: a loan with
    ''' an interest and a service fee forward, whose loan type has a service fee account but no
    ''' interest account, gets its balance and service fee lines, each with its own saved id; the
    ''' loan type list names the type by its name when it has no short name.
    ''' </summary>
    <Fact>
    Public Sub ForwardBalanceGetLoansKeepsTheServiceFeeAndEachLinesId()
        EnsureAdmin()
        Dim loanType As String = NewAccount("LOANS")
        Dim fee As String = NewAccount("SERVICE FEE")
        ' The loan type has a service fee account, no interest account and no short name, so the
        ' loan type list must fall back to the account's name.
        Exec("UPDATE gl4 SET subsidiary=1, debit=1, short_name=NULL, interest=NULL, service=@p1 WHERE idgl4=@p0", loanType, fee)
        Dim client_code As String = Unique("FB")
        Exec("INSERT INTO client (idproject, client_code, account_name) VALUES (@p0,@p1,@p2)", ProjectID, client_code, "BORROWER " & client_code)
        ' The loan takes the client just inserted. Its balance is 700, its interest forward 40 and
        ' its service forward 30.
        Exec("INSERT INTO loan (idproject, idclient, idgl4, loan_amount, date_granted, released, posted, closed, cancelled, loan_balance, interest_forward, service_forward) " &
             "VALUES (@p0,LAST_INSERT_ID(),@p1,1000,'2000-01-01',1,1,0,0,700,40,30)", ProjectID, loanType)
        Dim f As frmTranForwardBalance = NewVoucher(Of frmTranForwardBalance)("FORWARD BALANCE LOAN")
        Try
            Dim types As DataTable = CType(f.ComboBoxLoanType.DataSource, DataTable)
            ' The loan type's entry in the combo must show the account name as its gl_name.
            Assert.Equal(CStr(Scalar("SELECT gl4_name FROM gl4 WHERE idgl4=@p0", loanType)), CStr(types.Select("idgl4=" & loanType).Single()("gl_name")))
            ' Searches all clients, with the lines filtered by this borrower's code.
            f.CheckBoxAllClient.Checked = True
            f.ToolStripTextBoxSearch.Text = client_code
            MessageAnswer = DialogResult.Yes
            Raise(f, "ButtonGetLoans_Click")
            Dim idtran As Object = Field(f, "IDTran")
            ' Expects a 700 debit on the loan type and a 30 debit on the fee account. The 40
            ' interest has no account to go to, so it is not checked as a line here.
            Assert.Equal({700D, 30D}, {CDec(Scalar("SELECT IFNULL(SUM(debit),0) FROM trandet WHERE idtran=@p0 AND idgl4=@p1", idtran, loanType)),
                                      CDec(Scalar("SELECT IFNULL(SUM(debit),0) FROM trandet WHERE idtran=@p0 AND idgl4=@p1", idtran, fee))})
            For Each r As DataRow In CType(Field(f, "myDataSetTranDet"), DataSet).Tables(0).Select("client_code='" & client_code & "'")
                ' Each of the borrower's lines in memory must match the account saved under its
                ' own idtrandet, so no line has taken another line's id.
                Assert.Equal(CStr(r("idgl4")), CStr(Scalar("SELECT idgl4 FROM trandet WHERE idtrandet=@p0", r("idtrandet"))))
            Next
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PettyCashFundListsEachVoucherWithoutLinesAndSavesTheOneMovedRight()
        ' Disbursement's Petty Cash Fund: two posted cash vouchers of this month that have no lines
        ' yet are listed each, and one moved right is saved to the replenishment.
        EnsureAdmin()
        ' The document type id for cash disbursement vouchers.
        Dim cash As String = GetDocTypeID("CASH DISBURSEMENT-CASH")
        ' Three vouchers in one insert: the first unposted, the next two posted.
        Exec("INSERT INTO tran (idproject, iddoc_type, doc_date, posted) VALUES (@p0, @p1, CURDATE(), 0), (@p0, @p1, CURDATE(), 1), (@p0, @p1, CURDATE(), 1)", ProjectID, cash)
        ' The last of the three, taken as the highest idtran. The other two are taken as the two
        ' ids before it.
        Dim voucher As Long = CLng(Scalar("SELECT MAX(idtran) FROM tran"))
        Using f As New frmPettyCashFund
            ' The unposted voucher is the fund's own document, for whose replenishment the others
            ' are listed.
            f.ID_Tran_pass = voucher - 2
            f.CV_Number_pass = ""
            f.posted_pass = False
            f.Show()
            ' Waits until the replenishment list has loaded before reading the documents list.
            Listed(f.DataGridViewForReplenishment)
            Dim docs As DataGridView = f.DataGridViewPettyCashDocs
            ' Only the two posted vouchers made here are counted, to ignore vouchers from other
            ' tests.
            Dim rows As DataGridViewRow() = docs.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CLng(r.Cells("idtran").Value) >= voucher - 1).ToArray()
            Assert.Equal(2, rows.Length)
            docs.CurrentCell = rows.First(Function(r) CLng(r.Cells("idtran").Value) = voucher).Cells("doc_date")
            ' Moving the last voucher right must save it to the replenishment, as a pettycash row
            ' tying it to the fund's voucher.
            f.ButtonGoRight.PerformClick()
            Assert.Equal(voucher, CLng(Scalar("SELECT idtran_pettycash FROM pettycash WHERE idtran=@p0", voucher - 2)))
            f.Close()
        End Using
    End Sub
End Class
