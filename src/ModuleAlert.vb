''' <summary>
''' Usage alerts: a screen or event names itself when it opens. The alert stays on this machine
''' (the trace log); nothing is sent over the network.
''' </summary>
Public Module ModuleAlert

    Public Sub V4_Alert_Net(ByVal alert_name As String)
        Try
            Trace.WriteLine(Format(Now, "yyyy-MM-dd HH:mm:ss") & " ALERT " & alert_name & " | " & gsProductName_V4Alert & _
                            " | " & gsCompanyName & " | " & gsComputerName & " | " & gsUserLogin)
        Catch ex As Exception
            ' An alert never stops the screen that raised it.
        End Try
    End Sub

End Module
