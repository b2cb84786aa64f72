Imports System.Net

''' <summary>
''' Stand-in for the registration/licence server that Computer Registration calls over HTTP
''' (registration.example, accounts.example, activation.example, validation.example,
''' licensing-host.example). Point those names at this machine (hosts.txt beside this file) and
''' start it: every request is refused (HTTP 403, body "refused"), so the program's own handling
''' of a refusal is what runs. With the names pointed here and nothing listening, the connection
''' is refused instead, which the program handles the same way.
''' </summary>
Public Class RegistrationStandIn
    Private listener As HttpListener

    ''' <param name="prefix">e.g. "http://127.0.0.1:8080/"</param>
    Public Sub Start(ByVal prefix As String)
        listener = New HttpListener
        listener.Prefixes.Add(prefix)
        listener.Start()
        listener.BeginGetContext(AddressOf Answer, Nothing)
    End Sub

    Public Sub [Stop]()
        If listener IsNot Nothing Then listener.Close()
        listener = Nothing
    End Sub

    Private Sub Answer(ByVal result As IAsyncResult)
        Dim context As HttpListenerContext
        Try
            context = listener.EndGetContext(result)
            listener.BeginGetContext(AddressOf Answer, Nothing)
        Catch ex As Exception
            Exit Sub
        End Try
        Dim body() As Byte = System.Text.Encoding.ASCII.GetBytes("refused")
        context.Response.StatusCode = 403
        context.Response.ContentLength64 = body.Length
        context.Response.OutputStream.Write(body, 0, body.Length)
        context.Response.Close()
    End Sub

End Class
