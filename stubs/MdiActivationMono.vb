' Mono-only stand-in for what .NET's MDI window does and Mono's does not: on .NET, an MDI child
' that becomes the active child (Focus or Show of an open child) raises its Activated event;
' Mono can make it the active child without raising it. Screens reload in Activated (the Loan
' List hands its loan to Loan Application New that way), so when the active child is not the one
' whose Activated ran last, it is raised here on the next timer tick - once per change, as on
' .NET, and never for a modal dialog, which is no MDI child.

Partial Public Class MDIParent1

    Private monoActivatedChild As Form

    Private Sub MonoMdiActivation_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Type.GetType("Mono.Runtime") Is Nothing Then Return
        For Each client As MdiClient In Me.Controls.OfType(Of MdiClient)()
            AddHandler client.ControlAdded, Sub(s, ce) AddHandler DirectCast(ce.Control, Form).Activated, Sub(f, fe) monoActivatedChild = DirectCast(f, Form)
        Next
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, AddressOf MonoMdiActivation_Tick
        timer.Start()
    End Sub

    Private Sub MonoMdiActivation_Tick(ByVal sender As Object, ByVal e As EventArgs)
        If Form.ActiveForm IsNot Nothing AndAlso Form.ActiveForm IsNot Me Then Return
        Dim child As Form = Me.ActiveMdiChild
        If child Is Nothing OrElse child Is monoActivatedChild OrElse child.IsDisposed OrElse monoActivatedChild Is Nothing Then Return
        Try
            GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(child, New Object() {EventArgs.Empty})
        Catch ex As Reflection.TargetInvocationException
            ' As an error in any event handler: the window system's unhandled-exception path.
            Application.OnThreadException(ex.InnerException)
        End Try
    End Sub

End Class
