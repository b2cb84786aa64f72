' Mono-only stand-in for how .NET validates a form that is being closed: .NET validates only the
' active control (Validate(True)), and a close is cancelled only when that control refuses to be
' left; Mono's form validates every control (ValidateChildren), so a screen with an empty box that
' refuses to be left (its Validating cancels), or an empty bound number box (Mono's binding
' cancels), could not be closed until each was filled. Under Mono these screens validate on close
' as .NET does: the active control and its parents, each raising Validating and then Validated.

Public Module FormCloseMono

    Private ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

    Public Function ValidateOnClose(ByVal form As System.Windows.Forms.Form, ByVal validateAll As Func(Of Boolean)) As Boolean
        If Not OnMono Then Return validateAll()
        Dim c As System.Windows.Forms.Control = form.ActiveControl
        Do While TypeOf c Is System.Windows.Forms.ContainerControl AndAlso DirectCast(c, System.Windows.Forms.ContainerControl).ActiveControl IsNot Nothing
            c = DirectCast(c, System.Windows.Forms.ContainerControl).ActiveControl
        Loop
        Const flags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Do While c IsNot Nothing AndAlso c IsNot form
            If c.CausesValidation Then
                Dim e As New System.ComponentModel.CancelEventArgs
                GetType(System.Windows.Forms.Control).GetMethod("OnValidating", flags).Invoke(c, New Object() {e})
                If e.Cancel Then Return False
                GetType(System.Windows.Forms.Control).GetMethod("OnValidated", flags).Invoke(c, New Object() {EventArgs.Empty})
            End If
            c = c.Parent
        Loop
        Return True
    End Function

End Module

Partial Public Class frmLoanApplication_ZALVATIA
    Public Overrides Function ValidateChildren() As Boolean
        Return ValidateOnClose(Me, AddressOf MyBase.ValidateChildren)
    End Function
End Class

Partial Public Class frmLoanApplication_ZALVATIA2
    Public Overrides Function ValidateChildren() As Boolean
        Return ValidateOnClose(Me, AddressOf MyBase.ValidateChildren)
    End Function
End Class

Partial Public Class frmLoanApplication_NORVEVIA
    Public Overrides Function ValidateChildren() As Boolean
        Return ValidateOnClose(Me, AddressOf MyBase.ValidateChildren)
    End Function
End Class

Partial Public Class frmLoanApplication_Restructure
    Public Overrides Function ValidateChildren() As Boolean
        Return ValidateOnClose(Me, AddressOf MyBase.ValidateChildren)
    End Function
End Class

Partial Public Class frmLoanApplication_Restructure2
    Public Overrides Function ValidateChildren() As Boolean
        Return ValidateOnClose(Me, AddressOf MyBase.ValidateChildren)
    End Function
End Class

Partial Public Class frmLoanApplicationStraight2
    Public Overrides Function ValidateChildren() As Boolean
        Return ValidateOnClose(Me, AddressOf MyBase.ValidateChildren)
    End Function
End Class

Partial Public Class frmLoanApplicationHousing
    Public Overrides Function ValidateChildren() As Boolean
        Return ValidateOnClose(Me, AddressOf MyBase.ValidateChildren)
    End Function
End Class

Partial Public Class frmLoanApplicationCar
    Public Overrides Function ValidateChildren() As Boolean
        Return ValidateOnClose(Me, AddressOf MyBase.ValidateChildren)
    End Function
End Class

Partial Public Class frmLoanApplicationBenefitsDeduction
    Public Overrides Function ValidateChildren() As Boolean
        Return ValidateOnClose(Me, AddressOf MyBase.ValidateChildren)
    End Function
End Class

Partial Public Class frmLoanApplicationWithShare
    Public Overrides Function ValidateChildren() As Boolean
        Return ValidateOnClose(Me, AddressOf MyBase.ValidateChildren)
    End Function
End Class

Partial Public Class frmLoanApplicationStraight_CMDM
    Public Overrides Function ValidateChildren() As Boolean
        Return ValidateOnClose(Me, AddressOf MyBase.ValidateChildren)
    End Function
End Class

Partial Public Class frmLoanApplicationStraight_Restructure
    Public Overrides Function ValidateChildren() As Boolean
        Return ValidateOnClose(Me, AddressOf MyBase.ValidateChildren)
    End Function
End Class

Partial Public Class frmProject2
    Public Overrides Function ValidateChildren() As Boolean
        Return ValidateOnClose(Me, AddressOf MyBase.ValidateChildren)
    End Function
End Class

Partial Public Class MDIParent1
    Public Overrides Function ValidateChildren() As Boolean
        Return ValidateOnClose(Me, AddressOf MyBase.ValidateChildren)
    End Function
End Class
