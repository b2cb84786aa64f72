' Mono-only stand-in for what .NET's MDI window does and Mono's does not: on .NET, giving focus
' to an MDI child (Focus, Show of an open child) activates it and raises its Activated event;
' Mono makes it the active child without raising anything. About 45 screens reload in Activated
' (the Loan List hands its loan to Loan Application New that way), so when the active child has
' changed without the events, they are raised here once the program is idle.

Partial Public Class MDIParent1

    Private monoActiveChild As Form

    Private Sub MonoMdiActivation_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Type.GetType("Mono.Runtime") Is Nothing Then Return
        AddHandler Me.MdiChildActivate, Sub() monoActiveChild = Me.ActiveMdiChild
        AddHandler Application.Idle, AddressOf MonoMdiActivation_Idle
    End Sub

    Private Sub MonoMdiActivation_Idle(ByVal sender As Object, ByVal e As EventArgs)
        ' Only while this window is the active one: no child is activated behind a modal dialog.
        If Form.ActiveForm IsNot Me Then Return
        Dim child As Form = Me.ActiveMdiChild
        If child Is Nothing OrElse child Is monoActiveChild OrElse child.IsDisposed Then Return
        monoActiveChild = child
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(child, New Object() {EventArgs.Empty})
    End Sub

End Class
