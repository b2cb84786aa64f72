''' <summary>
''' A modal confirmation dialog: OK closes it with DialogResult.OK and Cancel closes it with
''' DialogResult.Cancel, so the caller can read which button was chosen.
''' </summary>
Public Class DialogFreeTrial

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
