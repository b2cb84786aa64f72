' Checks typed MySQL credentials by opening a connection to pellebexdb on the server and port from
' My.Settings. On success it keeps the user name for UserName_return and closes the dialog with
' OK. On failure it shows an error and leaves the dialog open.
Option Explicit On
Imports MySql.Data.MySqlClient
Imports PririBex.ModuleError
Public Class frmLoginSetDate
    Dim pUserName As String
    Public ReadOnly Property UserName_return() As Object
        Get
            Return pUserName
        End Get
    End Property
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        'Connect To MySQL
        'Declare variables
        Dim cn As New MySqlConnection()
        Dim cmd As New MySqlCommand()
        Dim consectSQL As String = ""
        MDIParent1.StatusInitial.Text = "Preparing user..."

        Dim sPortNumber As String = ""
        sPortNumber = ";port=" & My.Settings.PortNumber
        Dim csb As New MySqlConnectionStringBuilder("server=" & My.Settings.Server & sPortNumber & ";database=" & _
            "pellebexdb")
        csb.UserID = UsernameTextBox.Text
        ' The typed password has gsPw appended, so the server does not check the typed text alone.
        csb.Password = PasswordTextBox.Text & gsPw
        consectSQL = csb.ConnectionString

        cn.ConnectionString = consectSQL

        Try
            Cursor = Cursors.WaitCursor
            MDIParent1.StatusInitial.Text = "Opening connection..."
            ' DoEvents lets the status label repaint before Open blocks the UI thread.
            Application.DoEvents()
            cn.Open()
            pUserName = UsernameTextBox.Text
            ' This is reached only if Open did not throw, and setting DialogResult closes a form
            ' that was shown modally.
            DialogResult = System.Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MsgBox(ErrorDisplay(ex.Message), MsgBoxStyle.Exclamation, "Error Message")

            MDIParent1.StatusInitial.Text = "Error"
        Finally
            ' The connection only proves the login, so it is disposed whether Open succeeded or
            ' not.
            cn.Dispose()
            Cursor = Cursors.Default
            MDIParent1.StatusInitial.Text = "Ready"
        End Try

    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub UsernameTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles UsernameTextBox.KeyPress
        ' A space becomes Chr(0), so spaces are never typed, and Enter moves focus on as Tab
        ' would.
        If e.KeyChar.Equals(Chr(Keys.Space)) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
    End Sub

    Private Sub PasswordTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PasswordTextBox.KeyPress
        If e.KeyChar.Equals(Chr(Keys.Space)) Then
            e.KeyChar = Chr(0)
        End If
        ' Enter in the password box submits the form as if OK were clicked.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            OK.PerformClick()
        End If
    End Sub

End Class
