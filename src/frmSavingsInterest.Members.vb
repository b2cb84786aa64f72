' Members this form's code calls, as the adjustment generator forms have them.
Partial Public Class frmSavingsInterest

    Private Sub DisableButtons()
        With Me
            .GroupBox1.Enabled = False
            .GroupBox2.Enabled = False
        End With
    End Sub

    Private Sub EnableButtons()
        With Me
            .GroupBox1.Enabled = True
            .GroupBox2.Enabled = True
        End With
    End Sub


End Class
