Imports MySql.Data.MySqlClient

Partial Public Class MDIParent1

    ''' <summary>
    ''' Menus of a user without admin status: each part of the program that the user has an
    ''' access row for in the current project (user_access, access) opens its menu items.
    ''' The add right (add_right) is checked by the screens themselves (GetAddRight).
    ''' </summary>
    Private Sub UserAccess()
        Dim dt As New DataTable
        Dim da As New MySqlDataAdapter
        Dim cmd As New MySqlCommand
        Try
            cmd.Connection = myConn
            cmd.CommandText = "SELECT a.access FROM user_access u JOIN access a ON u.idaccess=a.idaccess " & _
                              "WHERE u.idusers=@idusers AND u.idproject=@idproject"
            cmd.Parameters.AddWithValue("@idusers", gsUserID)
            cmd.Parameters.AddWithValue("@idproject", ProjectID)
            da.SelectCommand = cmd
            da.Fill(dt)
            For Each row As DataRow In dt.Rows
                For Each item As ToolStripItem In AccessMenuItems(row("access").ToString)
                    ' The menus it lies in too (Computation, Report > Loans), which a role's item may be.
                    Do While item IsNot Nothing
                        item.Enabled = True
                        item = item.OwnerItem
                    Loop
                Next
            Next
        Catch ex As Exception
            MsgBox(ErrorMessage(ex), MsgBoxStyle.Exclamation, Me.Text)
        Finally
            dt.Dispose()
            da.Dispose()
            cmd.Dispose()
        End Try
    End Sub

    ' The menu items that one access name of the access table opens.
    Private Function AccessMenuItems(ByVal access As String) As ToolStripItem()
        Select Case access.Trim.ToUpper
            Case "FILE-CHART OF ACCOUNTS"
                Return New ToolStripItem() {ChartOfAccountsToolStripMenuItem}
            Case "FILE-CLIENT"
                Return New ToolStripItem() {ClientsToolStripMenuItem}
            Case "TRANSACTION-ACCOUNT REGISTER"
                Return New ToolStripItem() {AccountRegisterToolStripMenuItem}
            Case "TRANSACTION-BILLING"
                Return New ToolStripItem() {ImportToTransaction2ToolStripMenuItem, BatchPaymentPDCToolStripMenuItem}
            Case "TRANSACTION-CASH COLLECTION"
                Return New ToolStripItem() {CashCollectionToolStripMenuItem, CashCollectionWithReprintToolStripMenuItem, CollectionListToolStripMenuItem}
            Case "TRANSACTION-CASH DISBURSEMENT"
                Return New ToolStripItem() {CashDisbursementCheckToolStripMenuItem, CashDisbursementCashToolStripMenuItem}
            Case "TRANSACTION-FORWARD BALANCE"
                Return New ToolStripItem() {ForwardBalanceLoanToolStripMenuItem}
            Case "TRANSACTION-JOURNAL VOUCHER"
                Return New ToolStripItem() {JournalToolStripMenuItem, ZALVATIAToolStripMenuItem}
            Case "TRANSACTION-LOAN APPLICATION"
                Return New ToolStripItem() {LoanApplicationToolStripMenuItem, LoanApplication2ToolStripMenuItem, LoanApplicationCMDMToolStripMenuItem,
                                            LoanApplicationRestructureToolStripMenuItem, LoanApplicationHousingToolStripMenuItem,
                                            LoanApplicationModifiedToolStripMenuItem, LoanApplicationCarToolStripMenuItem,
                                            LoanApplicationWithBenefitsToolStripMenuItem, LoanApplicationWithShareToolStripMenuItem}
            Case "TRANSACTION-PURCHASE JOURNAL"
                Return New ToolStripItem() {PurchaseJournalToolStripMenuItem}
            Case "TRANSACTION-SALES JOURNAL"
                Return New ToolStripItem() {SalesJournalToolStripMenuItem}
            Case "TRANSACTION-SAVINGS WITHDRAWAL"
                Return New ToolStripItem() {WithdrawalToolStripMenuItem, WithdrawalHoldOutToolStripMenuItem, WithdrawalHoldOut2ToolStripMenuItem}
            Case "VERIFIER-CLIENT VERIFICATION"
                Return New ToolStripItem() {VerificationToolStripMenuItem}
            Case "EVENTS"
                Return New ToolStripItem() {EventsToolsStripMenu}
            Case "DOCUMENT ISSUANCE"
                Return New ToolStripItem() {DocumentIssuanceToolStripMenuItem}
            Case "CHECK ISSUANCE"
                Return New ToolStripItem() {CheckIssuanceToolStripMenuItem1}
            Case "ADJUSTMENT GENERATOR"
                Return New ToolStripItem() {AdjustmentGeneratorToolStripMenuItem}
            Case "LOAN BALANCE"
                Return New ToolStripItem() {ForwardBalanceToolStripMenuItem1}
            Case Else
                ' FILE-COLLECTOR and PRIVACY ACCOUNT are rights inside screens, not menus.
                Return New ToolStripItem() {}
        End Select
    End Function

    ''' <summary>
    ''' Menus of the "admin" and "citrussystem" logins: every menu of the program, except Damayan
    ''' Distribution under plan "B" (as for the other admin-status users) and Data Analysis,
    ''' which belongs to the "data" login. The menu options checked afterwards can still hide
    ''' items.
    ''' </summary>
    Private Sub SetPrivilegeUser()
        EnableAllMenuItems(MenuStrip.Items)
        If gsSubscription_Plan = "B" Then DamayanDistributionToolStripMenuItem.Enabled = False
        DataAnalysisToolStripMenuItem.Enabled = (gsUserLogin = "data")
    End Sub

    Private Sub EnableAllMenuItems(ByVal items As ToolStripItemCollection)
        For Each item As ToolStripItem In items
            item.Enabled = True
            If TypeOf item Is ToolStripMenuItem Then EnableAllMenuItems(CType(item, ToolStripMenuItem).DropDownItems)
        Next
    End Sub

End Class
