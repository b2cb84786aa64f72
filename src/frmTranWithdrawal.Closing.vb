' Closes the form from its Close button and calls CheckforChanges on every close, whatever started
' it.
Partial Public Class frmTranWithdrawal
    Inherits System.Windows.Forms.Form

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    Private Sub frmTranCashCollection_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Also runs after Me.Close() in btnClose_Click, which does not call CheckforChanges
        ' itself.
        CheckforChanges()

    End Sub
End Class
