''' <summary>Foundation: the start path, login, database creation and the licence state.</summary>
Public Class StartTests

    <Fact>
    Public Sub RootLoginOnEmptyServerCreatesTheDatabase()
        myConn.Close()
        TestSupport.RootQuery("DROP DATABASE IF EXISTS pellebexdb")
        Assert.Equal(DialogResult.Abort, LoginAs("root", RootPassword))
        Assert.Contains("Database creation was successful", MessagesText())
        Assert.Equal(1, RootQuery("SHOW DATABASES LIKE 'pellebexdb'").Rows.Count)
        Assert.True(RootQuery("SELECT * FROM pellebexdb.users WHERE user_login='admin'").Rows.Count > 0)
        myConn.Close()
        Assert.Equal(DialogResult.OK, LoginAs("admin", "admin"))
    End Sub

    <Fact>
    Public Sub WrongPasswordIsRefused()
        EnsureAdmin()
        myConn.Close()
        Assert.NotEqual(DialogResult.OK, LoginAs("admin", "not-the-password"))
        Assert.Contains("Access denied", MessagesText())
        Assert.NotEqual(ConnectionState.Open, myConn.State)
    End Sub

    <Fact>
    Public Sub AdminReachesTheMainWindowWithItsMenusAndNoLicence()
        EnsureAdmin()
        myConn.Close()
        Dim trialShown As Boolean = False
        OnDialog(Of frmLogin)(Sub(f)
                                  f.txtServer.Text = Server
                                  f.UsernameTextBox.Text = "admin"
                                  f.PasswordTextBox.Text = "admin"
                                  f.OK.PerformClick()
                              End Sub)
        OnDialog(Of DialogFreeTrial)(Sub(d)
                                         trialShown = True
                                         d.Cancel_Button.PerformClick()
                                     End Sub)
        Dim main As New MDIParent1
        main.Show()
        Try
            Assert.True(trialShown, "free-trial dialog")
            Assert.True(main.UsersToolStripMenuItem.Enabled, "Users menu")
            Assert.True(main.LogoutToolStripMenuItem.Available, "Logout")
            Assert.Equal("Ready", main.StatusInitial.Text)
            ' No key was made: the machine has no activation, so the valid date stays the code's default.
            Assert.Equal("", GetValidDate(GetCustomerInfo("client_code"), gsProductCode, gsComputerID, gsComputerName))
            Assert.Equal(Format(#8/31/2010#, "MMM-dd-yyyy"), main.StatusValidDate.Text)
        Finally
            main.Close()
        End Try
    End Sub
End Class
