Imports System.Reflection

''' <summary>
''' Menu Transaction (all but Loans): the screens the menu opens, the vouchers (lines that must
''' balance, save, post), withdrawals and collections, and their printing. Each test makes its own
''' document numbers and accounts (codes with a unique suffix) in the database the program made.
''' </summary>
Public Class TransactionsTests

    Private Shared Sub CallMember(ByVal target As Object, ByVal name As String)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, Type.EmptyTypes, Nothing).Invoke(target, Nothing)
    End Sub

    ''' <summary>Unused document numbers of a document type; returns the first one's id.</summary>
    Private Shared Function NewDocNumbers(ByVal doc_type As String, ByVal count As Integer) As String
        Dim iddoc_type As String = GetDocTypeID(doc_type)
        Dim first As String = Nothing
        Dim stem As String = Unique("9")
        For i As Integer = 1 To count
            Exec("INSERT INTO doc_num (idproject, iddoc_type, doc_num, used, cancelled) VALUES (@p0,@p1,@p2,0,0)", ProjectID, iddoc_type, stem & i.ToString("00"))
            If first Is Nothing Then first = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        Next
        Return first
    End Function

    Private Shared Function NewAccount(ByVal name As String) As String
        Dim code As String = Unique("G")
        Exec("INSERT INTO gl4 (idproject, idgl3, gl4_code, gl4_name) VALUES (@p0,0,@p1,@p2)", ProjectID, code, name & " " & code)
        Return CStr(Scalar("SELECT LAST_INSERT_ID()"))
    End Function

    ''' <summary>The main window logged in as admin (the login needs a closed connection).</summary>
    ''' <summary>A voucher screen with a new document (its first line open).</summary>
    Private Shared Function NewVoucher(Of T As {Form, New})(ByVal doc_type As String) As T
        EnsureAdmin()
        ' The project's system date (set by the administrator), read as the main window does at login.
        If GetVariableValues("system_date") & "" = "" Then SetVariableValues("system_date", Format(Today, "yyyy-MM-dd"))
        Get_SystemDate()
        Dim f As New T
        f.Show()
        Application.DoEvents()
        Dim iddoc_num As String = NewDocNumbers(doc_type, 2)
        CType(Field(f, "TextBoxStartingNumber"), TextBox).Text = CStr(Scalar("SELECT doc_num FROM doc_num WHERE iddoc_num=@p0", iddoc_num))
        SetField(f, "StartingNumber_iddoc_num", iddoc_num)
        OnDialog(Of frmSelectDocumentUnused)(Sub(d) d.BeginInvoke(Sub() d.ButtonSelect.PerformClick()))
        Raise(f, "btnAdd_Click")
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>The document's lines (account, debit, credit), saved as the screen saves them.</summary>
    Private Shared Sub SetLines(ByVal f As Form, ByVal lines As Object()())
        Dim t As DataTable = CType(Field(f, "myDataSetTranDet"), DataSet).Tables(0)
        For i As Integer = 0 To lines.Length - 1
            Dim live As DataRow() = t.Select("")
            Dim r As DataRow
            If live.Length > i Then
                r = live(i)
            Else
                r = t.NewRow
                r("idtran") = Field(f, "IDTran")
                t.Rows.Add(r)
            End If
            r("idgl4") = lines(i)(0)
            r("debit") = lines(i)(1)
            r("credit") = lines(i)(2)
        Next
        CType(Field(f, "myBindingSourceTranDet"), BindingSource).EndEdit()
        CType(Field(f, "myAdapterTranDet"), MySql.Data.MySqlClient.MySqlDataAdapter).Update(t)
        ' As the screen does after each save (GetLastID): the saved lines take their ids.
        Dim ids As DataTable = New DataTable
        Using a As New MySql.Data.MySqlClient.MySqlDataAdapter("SELECT idtrandet FROM trandet WHERE idtran=" & CInt(Field(f, "IDTran")) & " ORDER BY idtrandet", myConn)
            a.Fill(ids)
        End Using
        Dim rows As DataRow() = t.Select("", "idtrandet")
        For i As Integer = 0 To Math.Min(rows.Length, ids.Rows.Count) - 1
            rows(i)("idtrandet") = ids.Rows(i)(0)
        Next
        t.AcceptChanges()
    End Sub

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
        Assert.Equal(1, main.MdiChildren.Count(Function(c) c.Text = caption))
        main.MdiChildren.First(Function(c) c.Text = caption).Close()
    End Sub

    <Fact>
    Public Sub CashCollectionAndCollectionListFollowTheMenuOptions()
        EnsureAdmin()
        Dim main As MDIParent1 = MainWindow()
        Exec("UPDATE menu_options SET accessibility=0 WHERE menu_name IN ('Cash Collection - 2','Cash Collection - 3','Billing List - 2')")
        Try
            Raise(main, "CashCollectionToolStripMenuItem_Click")
            Raise(main, "CollectionListToolStripMenuItem_Click")
            Application.DoEvents()
            Assert.Equal(1, main.MdiChildren.OfType(Of frmTranCashCollection)().Count())
            Assert.Equal(1, main.MdiChildren.OfType(Of frmTranBilling3)().Count())
            Exec("UPDATE menu_options SET accessibility=1 WHERE menu_name='Cash Collection - 3'")
            Raise(main, "CashCollectionToolStripMenuItem_Click")
            Application.DoEvents()
            Assert.Equal(1, main.MdiChildren.OfType(Of frmTranCashCollection3)().Count())
        Finally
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
            SetLines(f, {New Object() {cash, 100, 0}, New Object() {income, 0, 60}})
            MessageAnswer = DialogResult.Yes
            Messages.Clear()
            Raise(f, "ButtonPost_Click")
            Assert.Contains("Unbalance. Posting failed.", MessagesText())
            Assert.False(CBool(Scalar("SELECT posted FROM tran WHERE idtran=@p0", idtran)))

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

    <Fact>
    Public Sub PrintingAVoucherShowsItsLinesInTheViewer()
        EnsureAdmin()
        Dim cash As String = NewAccount("CASH")
        Dim expense As String = NewAccount("EXPENSE")
        Dim f As frmTranJournalVoucher = NewVoucher(Of frmTranJournalVoucher)("JOURNAL VOUCHER")
        Try
            SetLines(f, {New Object() {expense, 250, 0}, New Object() {cash, 0, 250}})
            Raise(f, "btnSave_Click")
            Dim shown As Integer = -1
            OnDialog(Of frmPrintingCustomJV)(Sub(p)
                                                 Dim viewer = p.ReportViewer1
                                                 shown = viewer.LocalReport.DataSources(0).Value.Rows.Count
                                                 p.btnClose.PerformClick()
                                             End Sub)
            Raise(f, "ButtonPrintDocCustom_Click")
            Assert.Equal(2, shown)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub BankReconReportListsTheBanksChecks()
        EnsureAdmin()
        Dim bank_gl As String = NewAccount("BANK")
        Exec("INSERT INTO bank_our (idproject, bankname, idgl4) VALUES (@p0,@p1,@p2)", ProjectID, "TEST BANK " & bank_gl, bank_gl)
        Dim idbank As String = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        Exec("INSERT INTO check_num (idproject, idbank_our, batch, check_num, used) VALUES (@p0,@p1,1,@p2,1)", ProjectID, idbank, Unique("C"))
        Dim idcheck_num As String = CStr(Scalar("SELECT LAST_INSERT_ID()"))
        Exec("INSERT INTO check_out (idcheck_num, check_date, check_amount, payee) VALUES (@p0, CURDATE(), 500, 'PAYEE')", idcheck_num)
        Using r As New frmReportBankRecon
            r.idbank_pass = idbank
            r.bankname_pass = "TEST BANK"
            Dim rows As Integer = -1
            OnDialog(Of frmReportBankRecon)(Sub(d)
                                                d.ButtonRefresh.PerformClick()
                                                rows = CType(d.ReportViewer1.LocalReport.DataSources(0).Value, DataTable).Rows.Count
                                                d.btnClose.PerformClick()
                                            End Sub)
            r.ShowDialog()
            Assert.True(1 = rows, MessagesText())
        End Using
    End Sub
End Class
