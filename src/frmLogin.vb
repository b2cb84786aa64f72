''' <summary>
''' Collects server, port, user name and password, saves the server and port to application
''' settings, and opens the shared connection myConn for the rest of the program. The OK handler
''' takes one of two paths. A user named root, in any case, rebuilds the pellebexdb database from a
''' blank copy and ends with Abort. Any other user must first pass CheckRoot, is then logged in
''' through GetUserInfo and is written to the audit trail. Every connection string here comes from
''' BuildConnectionString, and the outcome is reported through DialogResult: OK on success, Cancel
''' on a rejected user, Abort after a rebuild or a failed CheckRoot, and None to keep the form open.
''' </summary>
Public Class frmLogin
    Dim fComputerRegistration3 As New frmComputerRegistration3

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click

        Dim myCmdA As New MySql.Data.MySqlClient.MySqlCommand
        Dim sSQL As String = ""
        MDIParent1.StatusInitial.Text = "Trying to login..."
        MDIParent1.StatusInitial.BackColor = Color.LightCoral

        ' DoEvents lets the status bar repaint before the blocking connection work below, since
        ' all of it runs on the UI thread.
        Application.DoEvents()

        Dim sPort As String = ""
        sPort = Me.TextBoxPortNumber.Text.Trim
        ' The trimmed port is also kept in gsPortNumber, while the settings below store the text
        ' as typed.
        gsPortNumber = Me.TextBoxPortNumber.Text.Trim
        My.Settings.Server = txtServer.Text
        My.Settings.PortNumber = TextBoxPortNumber.Text
        My.Settings.Save()

        ' For a normal login the typed password gets gsPw appended and the connection targets
        ' pellebexdb; the root branch replaces this string.
        sSQL = BuildConnectionString(txtServer.Text, sPort, UsernameTextBox.Text, PasswordTextBox.Text + gsPw, "pellebexdb")
        myConn.ConnectionString = sSQL

        Try

            ' The comparison ignores case, so ROOT or Root also take this path.
            If UsernameTextBox.Text.ToUpper = "root".ToUpper Then

                'backdoor access to db. Use for maintenance only.
                sSQL = BuildConnectionString(txtServer.Text, sPort, UsernameTextBox.Text, PasswordTextBox.Text, Nothing)
                ' The connection string above names no database, so it can open before pellebexdb
                ' exists.
                gsRootPassword = PasswordTextBox.Text.Trim
                myConn.ConnectionString = sSQL
                myConn.Open()
                Cursor = Cursors.WaitCursor
                ' Both buttons stay disabled on the success and failure exits of this branch; only
                ' the Catch block re-enables them.
                OK.Enabled = False
                Cancel.Enabled = False
                Application.DoEvents()

                With myCmdA
                    .Connection = myConn
                    ' The admin and citrussystem passwords also end with gsPw, the same suffix
                    ' appended to normal login passwords at the top of this method.
                    .CommandText = "GRANT ALL PRIVILEGES ON *.* TO 'admin'@'%' IDENTIFIED BY 'admin" + gsPw + "' WITH GRANT OPTION"
                    .ExecuteNonQuery()
                    .CommandText = "GRANT ALL PRIVILEGES ON *.* TO 'root'@'%' IDENTIFIED BY '<root-password>' WITH GRANT OPTION"
                    .ExecuteNonQuery()
                    .CommandText = "GRANT ALL PRIVILEGES ON *.* TO 'citrussystem'@'%' IDENTIFIED BY 'citrus" + gsPw + "' WITH GRANT OPTION"
                    .ExecuteNonQuery()
                    .CommandText = "FLUSH PRIVILEGES"
                    .ExecuteNonQuery()

                    MDIParent1.StatusInitial.Text = "Creating database..."
                    Application.DoEvents()
                    ' Two statements run in one command: the existing database is dropped and then
                    ' recreated empty, so any data it held is lost.
                    .CommandText = "DROP DATABASE IF EXISTS `pellebexdb`;CREATE DATABASE `pellebexdb` "
                    .ExecuteNonQuery()
                    MDIParent1.StatusInitial.Text = "Creating backup location..."
                    Application.DoEvents()
                    ' RestoreBlankDatabase fills the new database. On True its variables and
                    ' installation rows are cleared; on False the half-built database is dropped
                    ' again.
                    If RestoreBlankDatabase() = True Then
                        MDIParent1.StatusInitial.Text = "Creating system variables..."
                        Application.DoEvents()

                        ' Every sys_variable value is blanked and installation is truncated, so
                        ' the restored copy carries no system values or installation rows.
                        .CommandText = "UPDATE pellebexdb.sys_variable SET variable_values=''"
                        .ExecuteNonQuery()
                        .CommandText = "truncate pellebexdb.installation"
                        .ExecuteNonQuery()

                        .CommandText = "SET PASSWORD FOR 'root'@'%' = PASSWORD('<root-password>')"
                        .ExecuteNonQuery()

                        MsgBox("Database creation was successful." & vbCrLf & "Program will terminate now." & vbCrLf & "User Login as 'admin'" & vbCrLf & "Password = 'admin'.", MsgBoxStyle.Information)

                        ' Abort rather than OK tells the caller that no user logged in.
                        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                        Exit Sub
                    Else

                        .CommandText = "DROP DATABASE IF EXISTS `pellebexdb`"
                        .ExecuteNonQuery()

                        myConn.Close()
                        Me.Cursor = Cursors.Default
                        Application.DoEvents()
                        MsgBox("Database creation FAILED." & vbCrLf & "Please try again.", MsgBoxStyle.Critical, "Database Installation")
                        ' None keeps the dialog open for another attempt.
                        DialogResult = System.Windows.Forms.DialogResult.None
                        Exit Sub
                    End If
                End With
            End If

            Cursor = Cursors.WaitCursor
            MDIParent1.StatusInitial.Text = "Opening connection..."
            Application.DoEvents()

            Dim InstallDate As DateTime
            ' The Win32_OperatingSystem WMI class supplies the Windows install date. If several
            ' objects are returned, the last one wins.
            Dim osInfo As System.Management.ManagementObjectSearcher = _
            New System.Management.ManagementObjectSearcher _
                ("SELECT * FROM Win32_OperatingSystem")

            For Each os As System.Management.ManagementObject In osInfo.Get()
                InstallDate = System.Management.ManagementDateTimeConverter.ToDateTime(CType(os("InstallDate"), String))
            Next

            gsComputerName = System.Environment.MachineName.ToString()

            ' If the WMI query returned no object, InstallDate keeps DateTime's default value when
            ' it is passed here.
            gsComputerID = GetComputerID(gsComputerName, CType(InstallDate, String))

            ' CheckRoot must succeed before the user's own connection is opened. On failure an
            ' alert is sent and the dialog ends with Abort.
            If Not CheckRoot() Then
                V4_Alert_Net("SYSTEM CORRUPTED")
                MsgBox("System Corrupted. Please contact Solmelin Software", MsgBoxStyle.Exclamation)
                Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                Exit Sub
            End If

            ' myConn still holds the user's connection string built at the top, because the root
            ' branch always exits before this point.
            myConn.Open()

            My.Settings.Server = txtServer.Text
            My.Settings.PortNumber = Me.TextBoxPortNumber.Text
            My.Settings.Save()

            ' GetUserInfo decides the login. On success the credentials are stored globally, and
            ' DialogResult OK closes the modal dialog once the handler returns.
            If GetUserInfo(UsernameTextBox.Text) Then
                gsUserPassword = PasswordTextBox.Text
                gsUserLogin = UsernameTextBox.Text
                DialogResult = System.Windows.Forms.DialogResult.OK
                Add_Audit_Trail("LOGIN", "", "")
                Dim sClientCode As String = Trim(GetCustomerInfo("client_code"))

                ' Trim of a missing value gives an empty string, and VB's = treats an empty string
                ' as equal to Nothing, so both cases update the installation table.
                If sClientCode = Nothing Then
                    UpdateInstallationTable(gsComputerID, gsComputerName)

                End If

            Else
                MDIParent1.StatusInitial.Text = "Login FAILED."
                Application.DoEvents()
                myConn.Close()
                DialogResult = System.Windows.Forms.DialogResult.Cancel
            End If

            Exit Sub

        Catch ex As Exception
            ' Any error lands here, including the unreachable-server error rethrown by CheckRoot
            ' or a failed rebuild step. The cursor and buttons are reset so the user can retry.
            myConn.Close()
            Cursor = Cursors.Default
            OK.Enabled = True
            Cancel.Enabled = True
            MsgBox(ErrorDisplay(ex.Message), MsgBoxStyle.Exclamation, "Error Message")
        End Try

    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        ' Server and port are saved even on cancel, so the next start shows them.
        My.Settings.Server = txtServer.Text
        My.Settings.PortNumber = TextBoxPortNumber.Text
        My.Settings.Save()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Saved server and port replace the designer defaults only when they are not empty.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If My.Settings.Server <> "" Then
            txtServer.Text = My.Settings.Server
        End If
        If My.Settings.PortNumber <> "" Then
            TextBoxPortNumber.Text = My.Settings.PortNumber
        End If

    End Sub

    Private Sub UsernameTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles UsernameTextBox.KeyPress
        ' A typed space becomes a null character, so it is never entered. Enter moves focus to the
        ' next control instead of being typed.
        If e.KeyChar = " " Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            SendKeys.Send("{TAB}")
            e.Handled = True

        End If
    End Sub


    Private Sub PasswordTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PasswordTextBox.KeyPress
        If e.KeyChar = " " Then
            e.KeyChar = Chr(0)
        End If
        ' Enter in the password box submits the form through the OK handler.
        If e.KeyChar = Chr(13) Then
            OK.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Passing Nothing for port or database leaves that key out, so the driver's default port is
    ''' used and no database is selected. An empty string is still written as a value.
    ''' </summary>
    Private Function BuildConnectionString(ByVal sServer As String, ByVal sPort As String, ByVal sUser As String, ByVal sPassword As String, ByVal sDatabase As String) As String
        Dim csb As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder
        csb("server") = sServer
        If sPort IsNot Nothing Then
            csb("port") = sPort
        End If
        csb("User Id") = sUser
        csb("password") = sPassword
        If sDatabase IsNot Nothing Then
            csb("database") = sDatabase
        End If
        Return csb.ConnectionString
    End Function

    Private Function CheckRoot() As Boolean

        Dim bAdminRights As Boolean = False

        Dim myConn As New MySql.Data.MySqlClient.MySqlConnection
        Dim myCmdA As New MySql.Data.MySqlClient.MySqlCommand

        Try
            Dim sSQL As String = ""
            ' Only the server comes from the form. The port is omitted, so this check uses the
            ' default port even when another port was entered.
            sSQL = BuildConnectionString(txtServer.Text, Nothing, "root", "<root-password>", "pellebexdb")
            myConn.ConnectionString = sSQL
            myConn.Open()
            Application.DoEvents()
            bAdminRights = True

            ' The probe connection kills its own server thread once the root login has succeeded.
            ' Any error from KILL falls into the general Catch, and bAdminRights stays True.
            Dim threadid As Integer = myConn.ServerThread
            With myCmdA
                .Connection = myConn

                .CommandText = "KILL " & threadid
                .ExecuteNonQuery()
            End With
        Catch ex As MySql.Data.MySqlClient.MySqlException When ex.Number = 1042
            ' The server cannot be reached (wrong server, network): its own error is shown.
            Throw
        Catch ex As Exception
        Finally
            ' Any failure other than error 1042 leaves bAdminRights False. The connection and
            ' command are disposed in every case.
            myConn.Dispose()
            myCmdA.Dispose()
        End Try


        Return bAdminRights

    End Function

    ''' <summary>
    ''' Returns True when a root connection to pellebexdb on the default port opens, and otherwise
    ''' shows the error text and returns False.
    ''' </summary>
    Private Function Check_Client_Code() As Boolean
        Dim myConn As New MySql.Data.MySqlClient.MySqlConnection
        Dim myCmdA As New MySql.Data.MySqlClient.MySqlCommand

        Dim bAllowed As Boolean = False
        Try
            Dim sSQL As String = ""
            sSQL = BuildConnectionString(txtServer.Text, Nothing, "root", "<root-password>", "pellebexdb")
            myConn.ConnectionString = sSQL
            myConn.Open()
            bAllowed = True


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            myConn.Dispose()
            myCmdA.Dispose()
        End Try
        Return bAllowed

    End Function
End Class
