' Stores a caller-supplied user id as text in IdUser and closes the form when Done is clicked.
Partial Class frmAdjustmentGenerator
    Inherits System.Windows.Forms.Form

    Public WriteOnly Property In_UserId() As Object
        Set(ByVal value As Object)
            IdUser = CStr(value)
        End Set
    End Property

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Me.Close()
    End Sub
End Class
