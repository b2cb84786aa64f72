''' <summary>Foundation: the start path, login, database creation and the licence state.</summary>
Public Class StartTests

    ''' <summary>
    ''' With no database present, the root login must create it, report success, and return Abort.
    ''' The new database must hold an admin user that can then log in normally.
    ''' </summary>
    <Fact>
    Public Sub RootLoginOnEmptyServerCreatesTheDatabase()
        ' The program's shared connection is closed before the database under it is dropped.
        myConn.Close()
        TestSupport.RootQuery("DROP DATABASE IF EXISTS pellebexdb")
        Assert.Equal(DialogResult.Abort, LoginAs("root", RootPassword))
        Assert.Contains("Database creation was successful", MessagesText())
        Assert.Equal(1, RootQuery("SHOW DATABASES LIKE 'pellebexdb'").Rows.Count)
        Assert.True(RootQuery("SELECT * FROM pellebexdb.users WHERE user_login='admin'").Rows.Count > 0)
        ' It is closed again so that the admin login opens its own fresh connection.
        myConn.Close()
        Assert.Equal(DialogResult.OK, LoginAs("admin", "admin"))
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        EnsureAdmin()
        myConn.Close()
        Assert.NotEqual(DialogResult.OK, LoginAs("admin", "not-the-password"))
        Assert.Contains("Access denied", MessagesText())
        ' A refused login must leave the shared connection unopened; EnsureAdmin relies on that
        ' state to log in again.
        Assert.NotEqual(ConnectionState.Open, myConn.State)
    End Sub

    <Fact>
    Public Sub AdminReachesTheMainWindowWithItsMenusAndNoLicence()
        EnsureAdmin()
        myConn.Close()
        Dim trialShown As Boolean = False
        ' handlers keeps one answer per dialog type, so the OnDialog just below replaces the Free
        ' Trial answer set here with one that also records that the box was shown.
        AnswerAdminLogin()
        OnDialog(Of DialogFreeTrial)(Sub(d)
                                         trialShown = True
                                         d.Cancel_Button.PerformClick()
                                     End Sub)
        ' A new MDIParent1 is used rather than the My.Forms instance that MainWindow shares, and
        ' it is closed in Finally.
        Dim main As New MDIParent1
        main.Show()
        Try
            Assert.True(trialShown, "free-trial dialog")
            Assert.True(main.UsersToolStripMenuItem.Enabled, "Users menu")
            Assert.True(main.LogoutToolStripMenuItem.Available, "Logout")
            Assert.Equal("Ready", main.StatusInitial.Text)
            ' No key was made: the machine has no activation, so the valid date stays the code's default.
            Assert.Equal("", GetValidDate(GetCustomerInfo("client_code"), gsProductCode, gsComputerID, gsComputerName))
            ' The status bar must show that default date in the MMM-dd-yyyy format.
            Assert.Equal(Format(#8/31/2010#, "MMM-dd-yyyy"), main.StatusValidDate.Text)
        Finally
            main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' What the keyboard makes of typed text, posted to the control that has the focus (the virtual
    ''' display has no window manager to type into): a character each, and vbLf as the Enter key.
    ''' </summary>
    Private Shared Sub TypeKeys(ByVal target As Control, ByVal text As String)
        ' PostMessage on Mono's internal XplatUI class is reached by reflection from the WinForms
        ' assembly.
        Dim winforms As Reflection.Assembly = GetType(Control).Assembly
        ' The static, non-public overload is chosen by its exact parameter types: a handle, the
        ' internal Msg enum and two IntPtr values.
        Dim post As Reflection.MethodInfo = winforms.GetType("System.Windows.Forms.XplatUI").GetMethod("PostMessage", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic, Nothing, New Type() {GetType(IntPtr), winforms.GetType("System.Windows.Forms.Msg"), GetType(IntPtr), GetType(IntPtr)}, Nothing)
        ' Posting queues each message, so nothing is typed until the message loop runs, as in
        ' Pump.
        For Each c As Char In text
            ' &H100: a key goes down (Enter on a message box); &H102: a character (Enter in a text box is vbCr).
            post.Invoke(Nothing, New Object() {target.Handle, [Enum].ToObject(post.GetParameters()(1).ParameterType, If(c = vbLf, &H100, &H102)), New IntPtr(If(c = vbLf, 13, AscW(c))), IntPtr.Zero})
        Next
    End Sub

    <Fact>
    Public Sub WrongPasswordBoxesTakeTheKeysAndTheUserTriesAgain()
        ' A wrong password and Enter; Enter on the first error box, the password typed again while
        ' the second is still up, and Enter; then the right password and OK.
        EnsureAdmin()
        ' The connection is closed so that frmLogin itself has to connect.
        myConn.Close()
        ' The first error box gets Enter alone; the second gets the password and then Enter.
        Dim keys As New Queue(Of String)({vbLf, "admin" & vbLf})
        ' The timer ticks on the UI thread every 10 ms, where the message boxes live.
        Dim t As New Timer With {.Interval = 10}
        AddHandler t.Tick, Sub()
                               ' A box tagged on an earlier tick is skipped, so each box receives
                               ' exactly one queued entry.
                               Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(b) b.GetType().Name = "MessageBoxForm" AndAlso b.Visible AndAlso b.Tag Is Nothing)
                               If box Is Nothing OrElse keys.Count = 0 Then Return
                               box.Tag = "typed"
                               TypeKeys(box.ActiveControl, keys.Dequeue())
                           End Sub
        Using f As New frmLogin
            f.txtServer.Text = Server
            f.UsernameTextBox.Text = "admin"
            f.PasswordTextBox.Text = "wrong"
            f.Show()
            ' With AnswerMessages False, the background watcher leaves the boxes to this timer.
            AnswerMessages = False
            t.Start()
            Try
                ' vbCr goes in as a character, which a text box takes as Enter.
                TypeKeys(f.PasswordTextBox, vbCr)
                Pump(3000)
            Finally
                t.Stop()
                ' AnswerMessages is restored in Finally so that later tests' boxes are answered
                ' even if this one fails.
                AnswerMessages = True
            End Try
            ' After two refused tries the login window must still be open for a third.
            Assert.True(f.Visible, "the login window is gone")
            f.PasswordTextBox.Text = "admin"
            f.OK.PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub LogoutLeavesOnlyLoginExitAndHelpUntilTheNextLogin()
        Dim main As MDIParent1 = MainWindow()
        ' Logout shows a login window; cancelling it leaves the program logged out.
        OnDialog(Of frmLogin)(Sub(f) f.Cancel.PerformClick())
        main.LogoutToolStripMenuItem.PerformClick()
        Assert.False(main.TransactionToolStripMenuItem.Enabled, "Transaction")
        Assert.False(main.ClientsToolStripMenuItem.Enabled, "File > Clients")
        Assert.True(main.LoginToolStripMenuItem.Enabled AndAlso main.ExitToolStripMenuItem.Enabled AndAlso main.HelpMenu.Enabled, "Login, Exit, Help")
        ' The login the menu item opens is answered as admin, after which the menus must come
        ' back.
        AnswerAdminLogin()
        main.LoginToolStripMenuItem.PerformClick()
        Assert.True(main.TransactionToolStripMenuItem.Enabled AndAlso main.ClientsToolStripMenuItem.Enabled AndAlso main.LogoutToolStripMenuItem.Available)
    End Sub

    <Fact>
    Public Sub AUserWithoutAdminStatusGetsTheMenusOfHisAccessRowsOnly()
        Dim main As MDIParent1 = MainWindow()
        ' The clerk gets three access rows; the other menus must stay off.
        Dim login As String = NewClerk("FILE-CLIENT", "LOAN BALANCE", "TRANSACTION-SALES JOURNAL")
        Dim items As ToolStripMenuItem() = {main.ClientsToolStripMenuItem, main.LoansToolStripMenuItem, main.ForwardBalanceToolStripMenuItem1,
            main.LogoutToolStripMenuItem, main.SalesJournalToolStripMenuItem, main.UsersToolStripMenuItem, main.ProjectsToolStripMenuItem,
            main.JournalToolStripMenuItem, main.FinancialsToolStripMenuItem, main.PurchaseJournalToolStripMenuItem}
        AnswerAdminLogin(login, "1234")
        ' Logout logs admin out and the next login is answered as the clerk.
        main.LogoutToolStripMenuItem.PerformClick()
        Assert.Equal(login, gsUserLogin)
        ' All ten states are joined into one string, so a failure shows every item at once. The
        ' first five must be on and the last five off.
        Assert.Equal("True,True,True,True,True,False,False,False,False,False", String.Join(",", items.Select(Function(i) i.Enabled)))
        ' Logging back in as admin leaves the next test with every item on.
        AnswerAdminLogin()
        main.LogoutToolStripMenuItem.PerformClick()
        Assert.True(items.All(Function(i) i.Enabled))
    End Sub

    <Fact>
    Public Sub AfterLogoutTheServerChecksAChangedPasswordAgain()
        Dim main As MDIParent1 = MainWindow()
        ' A clerk with no access rows is enough to change a password.
        Dim login As String = NewClerk()
        AnswerAdminLogin(login, "1234")
        main.LogoutToolStripMenuItem.PerformClick()
        OnDialog(Of frmChangePassword)(Sub(f)
                                           f.TextBoxOldPassword.Text = "1234"
                                           f.TextBoxNewPassword.Text = "pw2026"
                                           f.TextBoxConfirmPassword.Text = "pw2026"
                                           f.ButtonOK.PerformClick()
                                       End Sub)
        main.ChangePasswordToolStripMenuItem.PerformClick()
        ' Messages is cleared so that the asserts below see only this login's boxes.
        Messages.Clear()
        OnDialog(Of frmLogin)(Sub(f)
                                  f.txtServer.Text = Server
                                  f.UsernameTextBox.Text = login
                                  f.PasswordTextBox.Text = "1234"
                                  f.OK.PerformClick()
                                  ' The old password is expected to be refused, which leaves the
                                  ' dialog open; the new one is then tried on the same window.
                                  If f.DialogResult = DialogResult.OK Then Return
                                  f.PasswordTextBox.Text = "pw2026"
                                  f.OK.PerformClick()
                              End Sub)
        OnDialog(Of DialogFreeTrial)(Sub(d) d.Cancel_Button.PerformClick())
        main.LogoutToolStripMenuItem.PerformClick()
        Assert.Contains("Access denied", MessagesText())
        ' The refusal must come as "Access denied", with no message about concurrency.
        Assert.DoesNotContain("concurrency", MessagesText())
        Assert.Equal(login, gsUserLogin)
        ' The test logs back in as admin so that later tests start from that state.
        AnswerAdminLogin()
        main.LogoutToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>A MariaDB login with password 1234 and a users row without admin status, with the access rows given.</summary>
    Private Function NewClerk(ParamArray access() As String) As String
        Dim login As String = Unique("c")
        ' The server account's password is 1234 followed by gsPw, while the tests that use it type
        ' only 1234 at the login window.
        RootQuery("CREATE USER '" & login & "'@'%' IDENTIFIED BY '1234" & gsPw & "'")
        ' These are the rights on the program's database that the clerk's own queries need.
        RootQuery("GRANT select, insert, update, delete, execute ON `pellebexdb`.* TO '" & login & "'@'%'")
        Exec("INSERT INTO users (user_login, user_name, admin) VALUES (@p0,@p0,0)", login)
        For Each a As String In access
            ' Access and users are joined and filtered by access name and login, giving one row
            ' per name. A name that matches no access row adds nothing.
            Exec("INSERT INTO user_access (idproject, idaccess, idusers) SELECT @p0, idaccess, idusers FROM access, users " &
                 "WHERE access=@p1 AND user_login=@p2", ProjectID, a, login)
        Next
        Return login
    End Function
    <Fact>
    Public Sub AServerThatCannotBeReachedIsReportedAndTheLoginCanBeTriedAgain()
        ' A mistyped server (nothing listens there): its own error, not "System Corrupted" and the end of the program.
        EnsureAdmin()
        ' The connection is closed so that the form has to connect on its own.
        myConn.Close()
        Messages.Clear()
        Using f As New frmLogin
            f.txtServer.Text = "127.0.0.254"
            f.TextBoxPortNumber.Text = "3306"
            f.UsernameTextBox.Text = "admin"
            f.PasswordTextBox.Text = "admin"
            f.Show()
            f.OK.PerformClick()
            ' DialogResult None means the login window stayed open after the failure.
            Assert.Equal(DialogResult.None, f.DialogResult)
            Assert.Contains("Unable to connect", MessagesText())
            Assert.DoesNotContain("Corrupted", MessagesText())
            ' The same window retries against the real server and must now succeed.
            f.txtServer.Text = Server
            f.OK.PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
    End Sub
End Class
