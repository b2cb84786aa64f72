' Closes this form when its close button is clicked.
Partial Public Class frmBalanceEdit
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
