' Runs the session cycle of the main MDI window: it records the designer's menu state once on
' load, shows the login dialog, and on each successful login rebuilds the menu from that record
' before switching off the role-bound items and letting SetMenu_4380 turn back on what the user
' may use. Logout closes every child, writes the audit row, closes and clears the pooled
' connection, blanks the user globals and shows the login again, so the same ShowLogin path serves
' the first login and every later one. Project selection persists ProjectID to My.Settings for the
' next login to read; the remaining handlers cover help, window layout and exit.
Imports MySql.Data.MySqlClient

Partial Public Class MDIParent1

    ' Enabled/Visible of every menu item as the designer leaves them, so that each login (after
    ' a logout, or a login that failed) sets up the same menu that the first one had.
    Private menu_start_state As New Dictionary(Of ToolStripItem, Boolean())

    ''' <summary>
    ''' SaveMenuState must run before ShowLogin: a failed login disables most of the menu, and a
    ''' snapshot taken afterwards would carry those disabled items into every later login.
    ''' </summary>
    Private Sub MDIParent1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SaveMenuState(MenuStrip.Items)
        ShowLogin()
    End Sub

    ''' <summary>
    ''' Walks the menu tree depth-first, storing Enabled and Available for each item including every
    ''' nested drop-down item; the indexer assignment overwrites rather than throwing if an item is
    ''' recorded twice. Available is read instead of Visible because Visible also reports False
    ''' while the item's parent is not shown, as drop-down items are during Load.
    ''' </summary>
    Private Sub SaveMenuState(ByVal items As ToolStripItemCollection)
        For Each item As ToolStripItem In items
            menu_start_state(item) = New Boolean() {item.Enabled, item.Available}
            If TypeOf item Is ToolStripMenuItem Then SaveMenuState(CType(item, ToolStripMenuItem).DropDownItems)
        Next
    End Sub

    ''' <summary>
    ''' Login: OK sets up the project and the menus (SetMenu_4380, on the designer's menu with the
    ''' items of the roles off); Abort (the database was just created) ends the program; a failed
    ''' login leaves the window with only File > Login and Exit, and Help, to use.
    ''' </summary>
    Private Sub ShowLogin()
        Dim fLogin As New frmLogin
        Select Case fLogin.ShowDialog(Me)
            Case System.Windows.Forms.DialogResult.OK
                ' Restoring the snapshot first undoes both the lockdown of an earlier failed login
                ' and whatever SetMenu_4380 switched on for the previous user; index 0 goes back
                ' to Enabled and index 1 to Available.
                For Each pair As KeyValuePair(Of ToolStripItem, Boolean()) In menu_start_state
                    pair.Key.Enabled = pair.Value(0)
                    pair.Key.Available = pair.Value(1)
                Next
                ' ProjectID comes from the setting that SelectProjectToolStripMenuItem_Click
                ' saves, and it must be set before the project name and initial mode are looked up
                ' from it.
                ProjectID = My.Settings.ProjectID
                gsProjectName = GetProjectName(ProjectID)
                gbInitial_Mode = Get_Initial_Mode(ProjectID)
                Get_SystemDate()

                If GetFreeTrial("pw") Then
                    If DialogFreeTrial.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                        ' On OK the registration menu item is clicked in code, running its handler
                        ' as if the user had chosen it.
                        ComputerRegistrationToolStripMenuItem1.PerformClick()
                    End If
                End If

                ' What SetMenu_4380 switches on for a role (admin, supervisor, or UserAccess' access
                ' rows) starts off, so that each login gets only its own items.
                For Each item As ToolStripItem In New ToolStripItem() { _
                        UsersToolStripMenuItem, ProjectsToolStripMenuItem, RestoreDataToolStripMenuItem, CreateImageTableToolStripMenuItem, _
                        BackupDataToolStripMenuItem, DatabaseToolStripMenuItem, UserLogListToolStripMenuItem, AuditTrailToolStripMenuItem, _
                        MenuOptionsToolStripMenuItem, RegistrationToolStripMenuItem, ChartOfAccountsToolStripMenuItem, _
                        ClientsToolStripMenuItem, LoanApplicationToolStripMenuItem, LoanApplication2ToolStripMenuItem, _
                        LoanApplicationCMDMToolStripMenuItem, AccountRegisterToolStripMenuItem, CashCollectionToolStripMenuItem, _
                        ForwardBalanceLoanToolStripMenuItem, DocumentIssuanceToolStripMenuItem, JournalToolStripMenuItem, _
                        WithdrawalToolStripMenuItem, CashDisbursementCheckToolStripMenuItem, CashDisbursementCashToolStripMenuItem, _
                        ZALVATIAToolStripMenuItem, PurchaseJournalToolStripMenuItem, SalesJournalToolStripMenuItem, _
                        LoanApplicationRestructureToolStripMenuItem, LoanApplicationHousingToolStripMenuItem, _
                        LoanApplicationModifiedToolStripMenuItem, LoanApplicationCarToolStripMenuItem, _
                        LoanApplicationWithBenefitsToolStripMenuItem, LoanClosingStatusToolStripMenuItem, _
                        LoanReleasedStatusToolStripMenuItem, LoanApplicationWithShareToolStripMenuItem, BatchPaymentPDCToolStripMenuItem, _
                        BankReconToolStripMenuItem, SavingsInterestTransToolStripMenuItem, CollectionListToolStripMenuItem, _
                        VerificationToolStripMenuItem, CashReceiptJournalToolStripMenuItem1, CashDisbursementJournalToolStripMenuItem1, _
                        GeneralJournalToolStripMenuItem2, GeneralLedgerToolStripMenuItem1, FinancialsToolStripMenuItem, _
                        LoansToolStripMenuItem, CreditAccountsToolStripMenuItem, ColumnInterfaceSummarizedToolStripMenuItem, _
                        ColumnInterfaceToolStripMenuItem, MembersListToolStripMenuItem, OthersToolStripMenuItem, _
                        PurchaseJournalToolStripMenuItem1, SalesJournalBookToolStripMenuItem, BIRRequirementsToolStripMenuItem, _
                        MemberLedgerPrintingToolStripMenuItem, DailyCashPositionToolStripMenuItem1, DailySavingsDepositToolStripMenuItem, _
                        FiscalYearToolStripMenuItem, LoanSetupToolStripMenuItem, CheckIssuanceToolStripMenuItem1, _
                        LoanChargesToolStripMenuItem1, PrintingSetupToolStripMenuItem1, ShareCapitalSetupToolStripMenuItem, _
                        WitdrawalSetupToolStripMenuItem, AccountSetupToolStripMenuItem, SavingsDepositSetupToolStripMenuItem, _
                        TimeDepositSetupToolStripMenuItem, CustomPrintingToolStripMenuItem, DebitAccountSetupToolStripMenuItem, _
                        ImportToTransaction2ToolStripMenuItem, SelectProjectToolStripMenuItem, TransactionCheckToolStripMenuItem, _
                        ComputationToolStripMenuItem, SavingsInterestToolStripMenuItem, SavingsInterest2ToolStripMenuItem, _
                        SavingsInterest3ToolStripMenuItem, SavingsInterestAccruedToolStripMenuItem, DividendToolStripMenuItem, _
                        DamayanDistributionToolStripMenuItem, EventsToolsStripMenu, DataAnalysisToolStripMenuItem, LogoutToolStripMenuItem, _
                        ChangePasswordToolStripMenuItem, CashCollectionWithReprintToolStripMenuItem, WithdrawalHoldOutToolStripMenuItem, _
                        WithdrawalHoldOut2ToolStripMenuItem, AdjustmentGeneratorToolStripMenuItem, ForwardBalanceToolStripMenuItem1}
                    item.Enabled = False
                Next
                ' Items not in the list above keep the state restored from the snapshot; only the
                ' listed ones depend on SetMenu_4380 to be enabled again.
                SetMenu_4380()
                LoginToolStripMenuItem.Visible = False
                LogoutToolStripMenuItem.Visible = True
            Case System.Windows.Forms.DialogResult.Abort
                ' Close is posted with BeginInvoke rather than called here, so it runs after the
                ' current handler, possibly MDIParent1_Load, has returned.
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Case Else
                ' Any result other than OK or Abort, a cancelled dialog included, lands here; only
                ' a later OK login, through the snapshot restore, re-enables these items.
                For Each item As ToolStripItem In MenuStrip.Items
                    item.Enabled = item Is FileMenu OrElse item Is HelpMenu
                Next
                For Each item As ToolStripItem In FileMenu.DropDownItems
                    item.Enabled = item Is LoginToolStripMenuItem OrElse item Is ExitToolStripMenuItem
                Next
        End Select
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after every outcome.
        fLogin.Dispose()
    End Sub

    Private Sub LoginToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoginToolStripMenuItem.Click
        ShowLogin()
    End Sub

    Private Sub LogoutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LogoutToolStripMenuItem.Click
        ' Children are closed first; a child can cancel its own closing in FormClosing, in which
        ' case it stays open behind the login dialog.
        CloseAllToolStripMenuItem_Click(sender, e)
        ' The LOGOUT row is written while myConn is still open, the same state
        ' MDIParent1_FormClosing checks before it writes its own.
        Add_Audit_Trail("LOGOUT", "", "")
        myConn.Close()
        ' ClearPool drops the pooled connections for myConn's connection string, so the next login
        ' does not reuse a connection from this session.
        MySql.Data.MySqlClient.MySqlConnection.ClearPool(myConn)
        LoginToolStripMenuItem.Visible = True
        LogoutToolStripMenuItem.Visible = False
        ' With gsUserLogin blank, closing the program from the login dialog after a logout writes
        ' no second LOGOUT row; MDIParent1_FormClosing skips it in any case while myConn is
        ' closed.
        gsUserLogin = ""
        gsUser = ""
        StatusUserName.Text = ""
        StatusInitial.Text = "Logged out."
        ShowLogin()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub MDIParent1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If myConn.State = ConnectionState.Open Then
            If gsUserLogin <> "" Then Add_Audit_Trail("LOGOUT", "", "")
            myConn.Close()
        End If
    End Sub

    Private Sub MDIParent1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F1 opens the reference guide only when no child window is active and the guide item is
        ' enabled; with a child active the key is left to that child.
        If e.KeyCode = Keys.F1 AndAlso Me.ActiveMdiChild Is Nothing AndAlso CitrusGuideToolStripMenuItem.Enabled Then
            CitrusGuideToolStripMenuItem.PerformClick()
        End If
    End Sub

    Private Sub SelectProjectToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectProjectToolStripMenuItem.Click
        Dim fm As New frmSelectProject
        If fm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ' Open screens are closed before ProjectID changes, so screens opened under the old
            ' project are not left open under the new ID.
            CloseAllToolStripMenuItem_Click(sender, e)
            ProjectID = fm.idproject_return
            gsProjectName = GetProjectName(ProjectID)
            gbInitial_Mode = Get_Initial_Mode(ProjectID)
            ' Saving the setting makes the next login, through ShowLogin's OK branch, start in
            ' this project.
            My.Settings.ProjectID = ProjectID
            My.Settings.Save()
            StatusProject.Text = "Project: " & gsProjectName
            ' The server status text turns red when the project is not in initial mode and black
            ' when it is.
            StatusServer.ForeColor = If(gbInitial_Mode, Color.Black, Color.Red)
        End If
        fm.Dispose()
    End Sub

    Private Sub ChangePasswordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangePasswordToolStripMenuItem.Click
        Dim fm As New frmChangePassword
        fm.ShowDialog(Me)
        fm.Dispose()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog(Me)
    End Sub

    Private Sub ChangeLogToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeLogToolStripMenuItem.Click
        ' The About box carries the release notes, newest first.
        AboutBox1.ShowDialog(Me)
    End Sub

    Private Sub CitrusGuideToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CitrusGuideToolStripMenuItem.Click
        For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Text = "Reference Guide" Then
                ChildForm.BringToFront()
                Exit Sub
            End If
        Next
        Dim fm As New frmHelp
        fm.url_wp = Application.StartupPath & "\PririBex Reference Guide\index.html"
        ' Text is set before Show so the caption check above finds this window on the next F1 or
        ' menu click.
        fm.Text = "Reference Guide"
        fm.MdiParent = Me
        fm.Show()
        fm.Focus()
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click, CheckForLatestUpdatesToolStripMenuItem.Click, DownloadLatestVersionToolStripMenuItem.Click
        Try
            ' Three help items share this handler; starting the address hands it to the system's
            ' default browser, and any failure there is shown as a message instead of ending the
            ' program.
            Process.Start("http://product.example/")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' MdiChildren returns an array, so closing children inside the loop does not change what
        ' is being iterated.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

End Class
