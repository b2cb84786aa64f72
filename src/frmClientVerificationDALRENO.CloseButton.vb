' Handles the close button's click by closing this form through the standard Form.Close method.
Partial Public Class frmClientVerificationDALRENO
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
