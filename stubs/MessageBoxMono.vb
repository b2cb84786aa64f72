' A plain stand-in for how the .NET Framework's message box takes a typed letter: .NET's box
' ignores a letter that is none of its buttons' shortcuts. Mono's box takes "i" as the shortcut
' of a third button (Ignore) and reads that button even when the box has only one or two, so it
' throws and the program ends: a user who typed the password again while the login's second
' "Access denied" box was still up lost the program at the "i" of "admin". Under Mono that letter
' is dropped before it reaches a box with fewer than three buttons. The filter is set up when the
' login, the program's first window, loads, and serves every message box after it.

Public Class MessageBoxMono
    Implements System.Windows.Forms.IMessageFilter

    Private Shared installed As Boolean

    Public Shared Sub Install()
        If installed OrElse Type.GetType("Mono.Runtime") Is Nothing Then Return
        installed = True
        System.Windows.Forms.Application.AddMessageFilter(New MessageBoxMono)
    End Sub

    Public Function PreFilterMessage(ByRef m As System.Windows.Forms.Message) As Boolean Implements System.Windows.Forms.IMessageFilter.PreFilterMessage
        ' &H102 is WM_CHAR, a typed character on its way to the focused control.
        If m.Msg <> &H102 OrElse Char.ToLowerInvariant(ChrW(m.WParam.ToInt32())) <> "i"c Then Return False
        Dim target As System.Windows.Forms.Control = System.Windows.Forms.Control.FromHandle(m.HWnd)
        Dim box As System.Windows.Forms.Form = If(target Is Nothing, Nothing, target.FindForm())
        Return box IsNot Nothing AndAlso box.GetType().Name = "MessageBoxForm" AndAlso box.Controls.OfType(Of System.Windows.Forms.Button)().Count() < 3
    End Function

End Class

Partial Public Class frmLogin

    Private Sub MessageBoxMono_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        MessageBoxMono.Install()
    End Sub

End Class
