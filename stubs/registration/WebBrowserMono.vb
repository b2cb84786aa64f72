' A plain stand-in for what Mono's WebBrowser does not do: it needs a Gecko engine (libgluezilla)
' that this machine lacks, so Navigate loads nothing, ReadyState stays Uninitialized and Document
' stays Nothing, and Computer Registration's wait for ReadyState Complete never ends. Under Mono
' this one loads the page itself over HTTP (a help page beside the program from its file):
' ReadyState is Complete once the answer (or the failure) is in, Document.Body.OuterText is the
' page's text, and that text is what the control shows; a page that can't be reached reads as a
' browser's error page does ("This page can’t be displayed"). Elsewhere it is the framework's
' WebBrowser. The registration screens and the help window declare "WebBrowser", which resolves
' here (the root namespace comes before the imported ones).

Public Class WebBrowser
    Inherits System.Windows.Forms.WebBrowser

    Private Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
    Private page As LoadedPage
    Private shown As TextBox

    ''' <summary>The text of a loaded page, as Document.Body.OuterText reads it.</summary>
    Public Class LoadedPage
        Private ReadOnly text As String

        Public Sub New(ByVal text As String)
            Me.text = text
        End Sub

        Public ReadOnly Property Body As LoadedPage
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property OuterText As String
            Get
                Return text
            End Get
        End Property
    End Class

    ' A page beside the program (the help pages) comes as a file Uri: read the same way.
    Public Shadows Sub Navigate(ByVal url As Uri)
        If OnMono Then Navigate(url.AbsoluteUri) Else MyBase.Navigate(url)
    End Sub

    Public Shadows Sub Navigate(ByVal urlString As String)
        If Not OnMono Then
            MyBase.Navigate(urlString)
            Exit Sub
        End If
        page = Nothing
        Dim text As String
        Try
            Dim request As Net.WebRequest = Net.WebRequest.Create(urlString)
            request.Timeout = 15000
            Using response As Net.WebResponse = request.GetResponse(), reader As New IO.StreamReader(response.GetResponseStream())
                text = reader.ReadToEnd()
            End Using
        Catch ex As Net.WebException When ex.Response IsNot Nothing
            ' An HTTP error status still has a page: the server's own answer.
            Using reader As New IO.StreamReader(ex.Response.GetResponseStream())
                text = reader.ReadToEnd()
            End Using
        Catch ex As Exception
            text = "This page can’t be displayed"
        End Try
        page = New LoadedPage(Net.WebUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(text, "<[^>]*>", "")))
        ' Mono draws nothing in the control: the page's text is shown in it instead.
        If shown Is Nothing Then
            shown = New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill}
            Controls.Add(shown)
        End If
        shown.Text = page.OuterText.Replace(vbLf, vbCrLf)
        OnDocumentCompleted(New WebBrowserDocumentCompletedEventArgs(New Uri(urlString)))
    End Sub

    Public Shadows ReadOnly Property ReadyState As WebBrowserReadyState
        Get
            If OnMono AndAlso page IsNot Nothing Then Return WebBrowserReadyState.Complete
            Return MyBase.ReadyState
        End Get
    End Property

    Public Shadows ReadOnly Property Document As Object
        Get
            If OnMono Then Return page
            Return MyBase.Document
        End Get
    End Property

End Class
