' Closes the form from its button, and the FormClosing handler runs CheckforChanges on every
' close, whatever starts it.
Partial Public Class frmTranZALVATIA
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Close raises FormClosing, so the change check also runs here.
        Me.Close()
    End Sub

    Private Sub frmTranCashCollection_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CheckforChanges()
    End Sub

End Class
