' Mono-only stand-in for what .NET's window does and Mono's does not on this display (an X server
' without a window manager): a form shown with ShowDialog is activated and raises Activated before
' Shown; Mono raises nothing. The New Number picker puts the focus on its list and its first number
' in Activated; without it the focus stayed where the user left it the last time (its Close button,
' once clicked), so the Enter meant to take the offered number closed the picker unanswered and a
' voucher's Add New left the document before it (a posted one) on screen for the next Post to
' unpost. Under Mono the picker raises its Activated when it becomes visible, unless it is active.

Partial Public Class frmSelectDocumentUnused
    Private Sub MonoActivation_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso Visible AndAlso Form.ActiveForm IsNot Me Then OnActivated(EventArgs.Empty)
    End Sub
End Class
