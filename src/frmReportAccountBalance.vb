' Lists client accounts with their balance as of a chosen day and shows them in a ReportViewer
' with a total. Load sets the caption from ReportMode or ReportCaption and fills the filter
' combos. RefreshReport runs FillReport with the picker and combo values, sums the balance column
' for the label and the TotalBalance parameter, and hands the filled table to ReportShow.
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Account balances as of a day: each client account (account_register) of credit accounts
''' (savings, share capital: credits less debits) or, with ReportMode "Debit", of debit accounts
''' (debits less credits), from the posted entries linked to the account. Accounts at zero are
''' left out. "Per Type" gives the per-type caption over the same rows.
''' </summary>
Public Class frmReportAccountBalance

    Public ReportMode As String = ""
    ''' <summary>
    ''' Caption set by the MDIParent1 handler for a menu item that shares a mode with another.
    ''' </summary>
    Public ReportCaption As String = ""
    Public myDataSet As New dsAccountBalance

    Private Sub frmReportAccountBalance_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Any ReportMode not listed, including "", keeps the designer caption; LabelTitle is set
        ' again after ReportCaption so the label shows the final caption.
        Select Case ReportMode
            Case "Per Type" : Me.Text = "Account Balance Per Type"
            Case "Debit" : Me.Text = "Debit Account Balance"
            Case "Debit Per Type" : Me.Text = "Debit Account Balance Per Type"
        End Select
        LabelTitle.Text = Me.Text
        If ReportCaption <> "" Then Me.Text = ReportCaption
        LabelTitle.Text = Me.Text
        ReportFillCombo(ComboBoxFilter, ReportSqlAccountTypes)
        ReportFillCombo(ComboBoxFilter2, ReportSqlProjects)
        DateTimePickerTo.Value = Today
    End Sub

    Public Function FillReport(ByVal date_to As Date, ByVal idgl4 As String, ByVal idproject As String) As dsAccountBalance
        myDataSet.AccountBalance.Clear()
        ' Both "Debit" and "Debit Per Type" start with Debit, so they share the debit-side sum and
        ' the g.debit = 1 filter; "Per Type" and "" use the credit side.
        Dim debit_side As Boolean = ReportMode.StartsWith("Debit")
        ' The balance is a correlated subquery for each account_register row. It sums only entries
        ' of posted, uncancelled transactions dated on or before the day and tied to that register
        ' through trandet_account; a savings account with credits of 5,000 and debits of 1,200
        ' gives 3,800. A value of '0' for @idgl4 or @idproject turns that filter off.
        ReportFill(myDataSet.AccountBalance,
            "SELECT c.client_code AS code, c.account_name AS name, dn.doc_num AS reference, g.gl4_code, g.gl4_name," &
            " (SELECT IFNULL(SUM(" & If(debit_side, "td.debit - td.credit", "td.credit - td.debit") & "), 0)" &
            " FROM trandet td JOIN trandet_account ta ON td.idtrandet=ta.idtrandet JOIN tran t ON td.idtran=t.idtran" &
            " WHERE ta.idaccount_register=a.idaccount_register AND t.posted='1' AND t.cancelled='0' AND t.doc_date <= @date_to) AS balance," &
            " (SELECT ct.client_type FROM client_type ct WHERE ct.idclient_type=c.idclient_type LIMIT 1) AS client_type" &
            " FROM account_register a LEFT JOIN client c ON a.idclient=c.idclient LEFT JOIN gl4 g ON a.idgl4=g.idgl4" &
            " LEFT JOIN doc_num dn ON a.iddoc_num=dn.iddoc_num" &
            " WHERE g.debit = @debit AND (@idgl4='0' OR a.idgl4=@idgl4) AND (@idproject='0' OR a.idproject=@idproject)" &
            " HAVING balance <> 0 ORDER BY g.gl4_code, c.account_name",
            "@date_to", date_to.Date, "@debit", If(debit_side, 1, 0), "@idgl4", idgl4, "@idproject", idproject)
        Return myDataSet
    End Function

    Private Sub RefreshReport()
        Try
            Me.Cursor = Cursors.WaitCursor
            FillReport(DateTimePickerTo.Value, ReportComboValue(ComboBoxFilter), ReportComboValue(ComboBoxFilter2))
            ' The total is summed from the filled rows, so it covers exactly the accounts listed.
            Dim total As Decimal = ReportSum(myDataSet.AccountBalance, "balance")
            LabelTotals.Text = "Accounts: " & myDataSet.AccountBalance.Rows.Count & "   Total Balance: " & Format(total, "#,##0.00")
            ReportShow(ReportViewer1, "PririBex.ReportAccountBalance.rdlc", Me.Text, "dsAccountBalance_AccountBalance", myDataSet.AccountBalance,
                "ReportTitle", Me.Text, "DateAsOf", Format(DateTimePickerTo.Value, "MMMM dd, yyyy"), "TotalBalance", total.ToString)
        Catch ex As Exception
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
