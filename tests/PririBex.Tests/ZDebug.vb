Public Class ZDebug
    <Fact>
    Public Sub Dbg()
        Dim r = LoginAs("root", RootPassword)
        Console.WriteLine("RESULT=" & r.ToString() & " MSG=" & MessagesText())
    End Sub
End Class
