' Stores a caller-supplied user id as text through a write-only property, and closes the form when
' Done is clicked.
Partial Public Class frmAdjustmentGeneratorHome
    Inherits System.Windows.Forms.Form

    Public WriteOnly Property In_UserId() As Object
        Set(ByVal value As Object)
            ' CStr throws if the value cannot be converted to a string.
            IdUser = CStr(value)
        End Set
    End Property

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Me.Close()
    End Sub

End Class
