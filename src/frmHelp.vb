''' <summary>
''' F1 help of the screens: shows the help page at url_wp (a file of the program's help folders)
''' as an MDI child; the caller sets url_wp and Text before Show.
''' </summary>
Public Class frmHelp
    Public url_wp As String

    Private Sub frmHelp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If url_wp <> "" AndAlso System.IO.File.Exists(url_wp) Then
                WebBrowser1.Navigate(New Uri(System.IO.Path.GetFullPath(url_wp)))
            Else
                WebBrowser1.DocumentText = "<html><body><h3>" & System.Net.WebUtility.HtmlEncode(Me.Text) & "</h3>" & _
                    "<p>The help page is not installed:<br>" & System.Net.WebUtility.HtmlEncode(url_wp & "") & "</p></body></html>"
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub frmHelp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

End Class
