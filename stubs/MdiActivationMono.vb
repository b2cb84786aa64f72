' Mono-only stand-in for what .NET's MDI window does and Mono's does not: on .NET, an MDI child
' that becomes the active child again (a click, or Focus or Show of an open child) raises its
' Activated event; Mono can make it the active child without raising it. Screens reload in
' Activated (the Loan List hands its loan to Loan Application New that way), so when the active
' child is not the one whose Activated ran last, it is raised here on the next timer tick - once
' per change, as on .NET. A child's first activation is left to Mono, which raises it itself,
' at times late; modal dialogs are no MDI children and raise nothing here.

Partial Public Class MDIParent1

    Private monoActivatedChild As Form
    Private ReadOnly monoActivatedOnce As New HashSet(Of Form)

    Private Sub MonoMdiActivation_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Type.GetType("Mono.Runtime") Is Nothing Then Return
        For Each client As MdiClient In Me.Controls.OfType(Of MdiClient)()
            AddHandler client.ControlAdded, AddressOf MonoMdiActivation_ChildAdded
        Next
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, AddressOf MonoMdiActivation_Tick
        timer.Start()
    End Sub

    Private Sub MonoMdiActivation_ChildAdded(ByVal sender As Object, ByVal e As ControlEventArgs)
        Dim child As Form = DirectCast(e.Control, Form)
        AddHandler child.Activated, Sub()
                                        monoActivatedChild = child
                                        monoActivatedOnce.Add(child)
                                    End Sub
        AddHandler child.FormClosed, Sub() monoActivatedOnce.Remove(child)
    End Sub

    Private Sub MonoMdiActivation_Tick(ByVal sender As Object, ByVal e As EventArgs)
        If Form.ActiveForm IsNot Nothing AndAlso Form.ActiveForm IsNot Me Then Return
        Dim child As Form = Me.ActiveMdiChild
        If child Is Nothing OrElse child Is monoActivatedChild OrElse Not monoActivatedOnce.Contains(child) Then Return
        ' Taken first: a message box that the handler shows must not have it raised again.
        monoActivatedChild = child
        Try
            GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(child, New Object() {EventArgs.Empty})
        Catch ex As Reflection.TargetInvocationException
            ' As an error in any event handler: the window system's unhandled-exception path.
            Application.OnThreadException(ex.InnerException)
        End Try
    End Sub

End Class
